' Hosts the screen for looking up, creating, updating and deleting an inventory header and its
' list of shelves to count. The host sets the write-only properties and then calls
' InicializarControl. InicializarControl fills the inventory-type combo, clears the shelf grid
' and, for update or delete, runs the lookup path to load the record. The Accept button dispatches
' on pProcesoDeOperacion to lookup, insert, update or delete, and raises CerrarElControl when the
' chosen operation succeeds. All database work goes through oMantInventarios, whose readers report
' success by a "Resultado" column equal to "OK".
Imports System.Data.OleDb
Public Class ucInventario

#Region "Propiedades Del Usuario"

    ''' <summary>
    ''' pSRV and pBDD are handed unchanged to every oMantInventarios call and to the shelf selector,
    ''' so both must be set before InicializarControl, which queries inventory types at once.
    ''' </summary>
    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    ''' <summary>
    ''' Only passed on to frmSeleccionarAnaqueles; nothing in this control reads it.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    ''' <summary>
    ''' Warehouse key sent with header inserts, updates and shelf deletes, and written into column 0
    ''' of each shelf row added from the selector.
    ''' </summary>
    Private pAlmacen As Integer = 0
    ''' <summary>
    ''' ControlesInicioOperacion calls Trim on this, so it must be assigned before
    ''' InicializarControl.
    ''' </summary>
    Private pAlmacenNombre As String = Nothing
    ''' <summary>
    ''' Header key: in modes 3 and 4 the host supplies it, and a lookup overwrites it from
    ''' tbIdInventarioE. BorrarRegistro deletes by this field. Several methods declare locals with
    ''' the same name, which hide it inside those methods.
    ''' </summary>
    Private pIdInventarioE As Integer = 0

    ''' <summary>
    ''' Accept acts on 0 as lookup, 2 as insert, 3 as update and 4 as delete; any other value makes
    ''' Accept do nothing.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = 0
    '0 CONSULTAR

    Private pUsuario As String = Nothing
    ''' <summary>
    ''' Grid row index handed from the cell-click handler to BorrarAnaquelDelInventario, which reads
    ''' that row's key cells; it must be set before each call.
    ''' </summary>
    Private pRenglonA As Integer = 0
    Private pColumnaA As Integer = 0

    ''' <summary>
    ''' Column positions of dgvInventariosA. GrabarRegistro reads cells by these names while other
    ''' methods use the literal indexes 0 to 9 of the same layout, so a change to the column order
    ''' must be made in both places.
    ''' </summary>
    Const ana_Almacen As Integer = 0
    Const ana_AlmacenNombre As Integer = 1
    Const ana_IdInventarioE As Integer = 2
    Const ana_Nave As Integer = 3
    Const ana_NaveDescripcion As Integer = 4
    Const ana_Zona As Integer = 5
    Const ana_ZonaDescripcion As Integer = 6
    Const ana_Anaquel As Integer = 7
    Const ana_AnaquelDescripcion As Integer = 8
    Const ana_Eliminar As Integer = 9
    ''' <summary>
    ''' Used as the upper bound of the blank row array built in the shelf selector handler.
    ''' </summary>
    Const ana_Columnas As Integer = 10

    ''' <summary>
    ''' These properties only store into the fields, and there are no getters. Values set after
    ''' InicializarControl affect later Accept clicks but do not refresh the control's state.
    ''' </summary>
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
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

    Public WriteOnly Property IdInventarioE() As Integer
        Set(ByVal value As Integer)
            pIdInventarioE = value
        End Set
    End Property

    Public WriteOnly Property ProcesoDeOperacion() As Integer
        Set(ByVal value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

#End Region

#Region "Conjunto de datos Pedido a Proveedores"

    ''' <summary>
    ''' Holds the lookup reader between the query and its Close inside btnAceptarClick.
    ''' </summary>
    Dim rsDocumentos As OleDbDataReader = Nothing
#End Region

#Region " Metodos y Funciones Públicos "

    ''' <summary>
    ''' Clicks on the header row or on the row header give an index of -1 and are ignored.
    ''' </summary>
    Private Sub dgvInventariosA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventariosA.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
            Return
        End If
        ' Lines with an IdInventarioE above 0 are also deleted in the database before the grid row
        ' goes. The grid row stays when that call fails.
        If Me.dgvInventariosA.Columns(e.ColumnIndex).Name = "anaEliminar" Then
            Dim pIdInventarioE As Integer = 0
            ' Column 2 holds the header key. Rows added through the selector carry 0 there, so
            ' they skip the database call and are only removed from the grid.
            If (IsNumeric(dgvInventariosA(2, e.RowIndex).Value)) Then
                pIdInventarioE = CInt(dgvInventariosA(2, e.RowIndex).Value)
            End If
            If pIdInventarioE > 0 Then
                ' Must be assigned before BorrarAnaquelDelInventario runs, because that function
                ' locates the row through this field rather than through a parameter.
                pRenglonA = e.RowIndex
                If Me.BorrarAnaquelDelInventario() <> 0 Then
                    MsgBox("Ha ocurrido un error al borrar el anaquel. Notifique al administrador del sistema.", _
                       MsgBoxStyle.Critical, "BORRAR ANAQUEL")
                    Return
                End If
            End If
            dgvInventariosA.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Kept separate from the handler so InicializarControl can run the same dispatch without a
    ''' click event.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Me.btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Entering the description or key box paints it yellow as a focus cue.
    ''' </summary>
    Private Sub tbDescripcion_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tbDescripcion.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbNumero_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tbIdInventarioE.GotFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow)
    End Sub

    Private Sub tbDescripcion_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tbDescripcion.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Drawing.SystemColors.Control)
    End Sub
    ''' <summary>
    ''' Leaving the key box runs the non-empty check instead of restoring the background.
    ''' </summary>
    Private Sub tbNumero_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles tbIdInventarioE.LostFocus
        oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub

    Private Sub btnAceptarClick()
        If pProcesoDeOperacion = 0 Then
            ' The text must be numeric and above zero. For example "12" looks up 12, while "0" or
            ' "abc" shows the prompt. CDbl lets "2.5" pass, and CInt then rounds it to 2.
            If IsNumeric(Me.tbIdInventarioE.Text) AndAlso CDbl(Me.tbIdInventarioE.Text) > 0 Then
                ' The lookup copies the text box into the pIdInventarioE field. For modes 3 and 4,
                ' InicializarControl copies the field into the box first.
                Me.pIdInventarioE = CInt(Me.tbIdInventarioE.Text)
                ' The reader is closed below whether or not a row came back. When nothing is
                ' found, focus returns to the key box and the mode stays 0.
                rsDocumentos = oMantInventarios.ConsultaDatosInventario(Me.pBDD, Me.pSRV, Me.pIdInventarioE)
                If rsDocumentos.HasRows Then
                    Me.MoverDatosRsAFormulario(rsDocumentos)
                    ' A successful lookup locks the key and description boxes. In mode 3,
                    ' InicializarControl unlocks the description again afterwards.
                    Me.ControlesEnOperacion()
                Else
                    MsgBox("El registro no existe.", MsgBoxStyle.Exclamation, "REGISTRO NO ENCONTRADO")
                    tbIdInventarioE.Focus()
                End If
                rsDocumentos.Close()
            Else
                MsgBox("Debe digitar un código de documento", MsgBoxStyle.Exclamation, "CÓDIGO DE DOCUMENTO")
                tbIdInventarioE.Focus()
            End If
        Else
            ' Inserts and updates run only after validation. CerrarElControl is raised only when
            ' the save returns a positive key; on failure the save routine has already shown its
            ' own message and the control stays open.
            If pProcesoDeOperacion = 2 Then
                If Me.ValidarInformacionIntroducida() Then
                    If Me.GrabarRegistro() > 0 Then
                        RaiseEvent CerrarElControl()
                    End If
                End If
            Else
                If pProcesoDeOperacion = 3 Then
                    If Me.ValidarInformacionIntroducida() Then
                        ' RegrabarRegistro has no declared return type and so returns Object. CLng
                        ' turns its pNumero or 0 into a number for the test.
                        If CLng(Me.RegrabarRegistro()) > 0 Then
                            RaiseEvent CerrarElControl()
                        End If
                    End If
                Else
                    ' Mode 4 goes through the confirmation dialog in btnBorrarClick rather than
                    ' deleting directly.
                    If pProcesoDeOperacion = 4 Then
                        Me.btnBorrarClick()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnBorrarClick()

        Dim pBorrar As String = Nothing
        Dim pResultado As Long = 0

        Dim MensajeDeAviso As String = "El registro será eliminado de la base de datos" & vbCrLf & _
                                        vbCrLf & _
                                        "Esto podría llevarse algo de tiempo" & vbCrLf & _
                                        "desea continuar con la operación...?"

        ' DefaultButton2 makes No the default, so pressing Enter cancels. The dialog result is
        ' kept as text and compared with vbYes through VB's implicit conversion.
        pBorrar = MsgBox(MensajeDeAviso, MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "BORRAR REGISTRO")
        If pBorrar = vbYes Then
            Me.ProcesoDeOperacion = 4
            pResultado = Me.BorrarRegistro()
            ' A result of 0 reports success and closes the control. The -2147217900 case shows the
            ' related-records message, locks the boxes and switches to mode 0, so the next Accept
            ' performs a lookup. Any other value leaves the mode at 4.
            Select Case pResultado
                Case 0
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
                    RaiseEvent CerrarElControl()
                Case -2147217900
                    MsgBox("El registro tiene relacion con otras tablas." & vbCrLf & _
                           "Debe borrar primero los registros relacionados", _
                           MsgBoxStyle.Critical, "BORRAR REGISTRO")
                    Me.ControlesEnOperacion()
                    Me.ProcesoDeOperacion = 0
                Case Else
                    MsgBox("Ha ocurrido un error al borrar el registro. Notifique al administrador del sistema.", _
                       MsgBoxStyle.Critical, "BORRAR REGISTRO")
            End Select
        End If

    End Sub
#End Region

#Region " Controles "

    ''' <summary>
    ''' Only the description is unlocked; the key box keeps whatever state it had.
    ''' </summary>
    Private Sub ControlesAgregaModifica()
        tbDescripcion.Enabled = True
    End Sub

    ''' <summary>
    ''' ControlesBorrar and ControlesEnOperacion both lock the key and description boxes. The first
    ''' runs after the mode 4 lookup; the second runs after any lookup and after a blocked delete.
    ''' </summary>
    Private Sub ControlesBorrar()
        tbIdInventarioE.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    Private Sub ControlesEnOperacion()
        tbIdInventarioE.Enabled = False
        tbDescripcion.Enabled = False
    End Sub

    Private Sub ControlesInicioOperacion()
        Dim rsTiposInv As OleDbDataReader = Nothing

        ' The grid's DataSource is set to Nothing before Rows.Clear because DataGridView refuses
        ' Rows.Clear while the grid is data-bound.
        Me.tbAlmacenNombre.Text = pAlmacenNombre.Trim()
        'Limpiar detalle de inventario
        dgvInventariosA.DataSource = Nothing
        dgvInventariosA.Rows.Clear()

        ' Inventory types are loaded into a DataTable named "TDI" and bound to the combo. Its
        ' ValueMember "TipoDeInventario" is what the save and update routines read back as
        ' SelectedValue. When no types come back, the combo is left unchanged.
        rsTiposInv = oMantInventarios.ConsultaTiposDeInventarioN(pBDD, pSRV)
        If rsTiposInv.HasRows Then
            Dim ds As DataSet = New DataSet
            ds.Tables.Add("TDI")
            ds.Tables("TDI").Load(rsTiposInv)
            If (ds.Tables("TDI").Rows.Count > 0) Then
                cmbTipoDeInventario.DataSource = ds.Tables("TDI")
                cmbTipoDeInventario.ValueMember = "TipoDeInventario"
                cmbTipoDeInventario.DisplayMember = "Descripcion"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Call this after the properties are set. In modes 3 and 4 it sets the mode to 0, runs the
    ''' Accept dispatch to load the record from pIdInventarioE, and then restores the mode. The
    ''' restore must come last, or the next Accept would look up the record again. The restore also
    ''' happens when the record is not found.
    ''' </summary>
    Public Sub InicializarControl()
        Me.ControlesInicioOperacion()
        If pProcesoDeOperacion = 0 Then
            'Consulta o SELECT
        Else
            If pProcesoDeOperacion = 2 Then
                'Alta de registro
                '***********************
                Me.ControlesAgregaModifica()
                ' The integer 0 becomes the text "0", which marks a new, unsaved record.
                Me.tbIdInventarioE.Text = 0
                tbDescripcion.Focus()
                '***********************

            Else
                If pProcesoDeOperacion = 3 Then
                    'Cambios de registro
                    '*******************************
                    tbIdInventarioE.Text = pIdInventarioE
                    pProcesoDeOperacion = 0
                    btnAceptarClick()
                    ' This must follow the lookup, because the lookup's ControlesEnOperacion has
                    ' just locked the description box.
                    ControlesAgregaModifica()
                    pProcesoDeOperacion = 3
                    '*******************************
                Else
                    If pProcesoDeOperacion = 4 Then
                        'Borrar registro
                        '*******************************
                        tbIdInventarioE.Text = pIdInventarioE
                        pProcesoDeOperacion = 0
                        btnAceptarClick()
                        ControlesBorrar()
                        pProcesoDeOperacion = 4
                        '*******************************
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Operaciones Sobre La Base De Datos"

    ''' <summary>
    ''' The caller has already checked HasRows, so Read moves to the first row. A DBNull user or
    ''' date becomes empty text. The date is shown as day/month/four-digit year in tbFecha, while
    ''' saves take their date from dtpFecha.
    ''' </summary>
    Private Sub MoverDatosRsAFormulario(ByVal rsData As OleDbDataReader)

        rsData.Read()
        Me.tbDescripcion.Text = Trim(rsData("Descripcion").ToString.Trim)
        If Not (IsDBNull(rsData("Usuario"))) Then
            Me.tbUsuario.Text = rsData("Usuario")
        Else
            Me.tbUsuario.Text = ""
        End If
        If Not (IsDBNull(rsData("Fecha de actualizacion"))) Then
            Me.tbFecha.Text = Format(CDate(rsData("Fecha de actualizacion")), "dd/MM/yyyy")
        Else
            Me.tbFecha.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 when the reader's first row says "OK", and 1 when it says anything else or returns
    ''' no row.
    ''' </summary>
    Private Function BorrarAnaquelDelInventario() As Integer
        BorrarAnaquelDelInventario = 0
        Dim rsInventarioA As OleDbDataReader = Nothing
        Dim pIdInventarioE As Integer = 0
        Dim pNave As Integer = 0
        Dim pZona As Integer = 0
        Dim pAnaquel As Integer = 0

        ' Only the key, nave, zona and anaquel columns (2, 3, 5, 7) are sent. The warehouse comes
        ' from pAlmacen rather than from column 0.
        pIdInventarioE = CInt(dgvInventariosA(2, pRenglonA).Value)
        pNave = CInt(dgvInventariosA(3, pRenglonA).Value)
        pZona = CInt(dgvInventariosA(5, pRenglonA).Value)
        pAnaquel = CInt(dgvInventariosA(7, pRenglonA).Value)

        rsInventarioA = oMantInventarios.BorrarDatosInventarioA(Me.pBDD, Me.pSRV, pIdInventarioE, _
                                                                  pAlmacen, pNave, pZona, pAnaquel)
        If rsInventarioA.HasRows Then
            rsInventarioA.Read()
            If rsInventarioA("Resultado") = "OK" Then
                BorrarAnaquelDelInventario = 0
            Else
                BorrarAnaquelDelInventario = 1
            End If
        Else
            BorrarAnaquelDelInventario = 1
        End If
        rsInventarioA.Close()
        Return BorrarAnaquelDelInventario
    End Function

    ''' <summary>
    ''' Same result contract as the shelf delete: 0 means "OK", and 1 means any other reply or no
    ''' row. It deletes by the pIdInventarioE field that the lookup filled.
    ''' </summary>
    Private Function BorrarRegistro() As Integer
        BorrarRegistro = 0

        Dim rsBorraPedido As OleDbDataReader = Nothing

        rsBorraPedido = oMantInventarios.BorrarDatosInventario(Me.pBDD, Me.pSRV, Me.pIdInventarioE)

        If rsBorraPedido.HasRows Then
            rsBorraPedido.Read()
            If rsBorraPedido("Resultado") = "OK" Then
                BorrarRegistro = 0
            Else
                BorrarRegistro = 1
            End If
        Else
            BorrarRegistro = 1
        End If
        rsBorraPedido.Close()

        Return BorrarRegistro
    End Function

    ''' <summary>
    ''' Inserts the header and takes the new key from "Llave". It then saves one shelf line per grid
    ''' row under that key and returns the key, or 0 if the header failed. A failed shelf line only
    ''' shows a message; the loop continues, the key is still returned and the control closes.
    ''' </summary>
    Private Function GrabarRegistro() As Integer

        Dim rsActualizarRegistro As OleDbDataReader = Nothing
        Dim rsGrabarInventarioA As OleDbDataReader = Nothing
        GrabarRegistro = 0

        Dim pFecha As Date = Nothing
        Dim pDescripcion As String = Nothing
        Dim pTipoInventario As String = Nothing

        pFecha = dtpFecha.Value
        pDescripcion = tbDescripcion.Text.Trim
        pTipoInventario = cmbTipoDeInventario.SelectedValue

        rsActualizarRegistro = oMantInventarios.GrabarDatosInventario(Me.pBDD, Me.pSRV, Me.pAlmacen, pFecha, _
                                                                        pDescripcion, pTipoInventario, Me.pUsuario)
        If rsActualizarRegistro.HasRows Then
            rsActualizarRegistro.Read()
            If rsActualizarRegistro("Resultado") = "OK" Then
                Dim pIdInventarioE As Integer = CInt(rsActualizarRegistro("Llave"))
                GrabarRegistro = pIdInventarioE
                'Llenado del detalle de inventario
                For Each renglon As DataGridViewRow In Me.dgvInventariosA.Rows
                    ' Assigning Nothing to an Integer gives 0. The cell values are then converted
                    ' implicitly.
                    Dim pNave As Integer = Nothing
                    Dim pZona As Integer = Nothing
                    Dim pAnaquel As Integer = Nothing
                    pNave = renglon.Cells(ana_Nave).Value
                    pZona = renglon.Cells(ana_Zona).Value
                    pAnaquel = renglon.Cells(ana_Anaquel).Value
                    rsGrabarInventarioA = oMantInventarios.GrabarInventarioAnaquel(Me.pBDD, Me.pSRV, Me.pAlmacen _
                                                                                      , pIdInventarioE, pNave, pZona _
                                                                                      , pAnaquel)
                    If rsGrabarInventarioA.HasRows Then
                        rsGrabarInventarioA.Read()
                        ' Only an exact "NOK" shows the message. For example, key 57 with nave 1,
                        ' zona 2, anaquel 3 shows "NZA:[1.2.3] para inventario [57]". A reply with
                        ' no row passes silently.
                        If rsGrabarInventarioA("Resultado") = "NOK" Then
                            MsgBox("Ocurrio un error al grabar el anaquel NZA:[" + pNave.ToString + "." + pZona.ToString + "." + pAnaquel.ToString + _
                                   "] para inventario [" + CStr(pIdInventarioE) + "]. Notifique a su administrador de sistemas.", _
                                   MsgBoxStyle.Information, "REGISTRO GRABADO")
                        End If
                    End If
                    rsGrabarInventarioA.Close()
                Next
                MsgBox("El registro se grabo con el numero " + CStr(pIdInventarioE), MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                GrabarRegistro = 0
                MsgBox("Ha ocurrido un error al grabar el inventario. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR INVENTARIO")
            End If
        Else
            GrabarRegistro = 0
            MsgBox("Ha ocurrido un error al grabar la marca. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR MARCA")
        End If
        rsActualizarRegistro.Close()

        Return GrabarRegistro
    End Function

    ''' <summary>
    ''' Sends only the header fields; the shelf grid is not written here. Returns pNumero when the
    ''' reply is "OK" and 0 otherwise.
    ''' </summary>
    Private Function RegrabarRegistro()

        Dim rsActualizarRegistro As OleDbDataReader = Nothing
        RegrabarRegistro = Nothing

        Dim pNumero As Integer = Nothing
        Dim pFecha As Date = Nothing
        Dim pDescripcion As String = Nothing
        Dim pTipoInventario As String = Nothing

        ' A non-numeric key box leaves pNumero at 0.
        If IsNumeric(tbIdInventarioE.Text) Then pNumero = CInt(tbIdInventarioE.Text)
        pFecha = dtpFecha.Value
        pDescripcion = tbDescripcion.Text.Trim
        pTipoInventario = cmbTipoDeInventario.SelectedValue

        rsActualizarRegistro = oMantInventarios.RegrabarDatosInventario(pBDD, pSRV, pNumero, pAlmacen, pFecha, _
                                                                         pDescripcion, pTipoInventario, pUsuario)
        If rsActualizarRegistro.HasRows Then
            rsActualizarRegistro.Read()
            If rsActualizarRegistro("Resultado") = "OK" Then
                RegrabarRegistro = pNumero
                MsgBox("El registro [" + CStr(pNumero) + "] se actualizo correctamente.", MsgBoxStyle.Information, "REGISTRO GRABADO")
            Else
                RegrabarRegistro = 0
                MsgBox("Ha ocurrido un error al actualizar el inventario. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR INVENTARIO")
            End If
        Else
            RegrabarRegistro = 0
            MsgBox("Ha ocurrido un error al actualizar el documento. Notifique a su administrador del sistema.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR DOCUMENTO")
        End If
        rsActualizarRegistro.Close()

        Return RegrabarRegistro
    End Function


#End Region

#Region "Otras Funciones y Procedimientos"

    ''' <summary>
    ''' Checks the description first and then the grid, and reports only the first failure. The
    ''' description is tested untrimmed, while the save routines trim it.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean

        ValidarInformacionIntroducida = True

        If Len(tbDescripcion.Text) = 0 Then
            MsgBox("Debe especificar un documento", MsgBoxStyle.Exclamation, "DESCRIPCION DE DOCUMENTO")
            ValidarInformacionIntroducida = False
        ElseIf dgvInventariosA.Rows.Count = 0 Then
            MsgBox("Debe especificar los anaqueles a inventariar", MsgBoxStyle.Exclamation, "ANAQUELES A INVENTARIAR")
            ValidarInformacionIntroducida = False
        End If

    End Function

#End Region

    ''' <summary>
    ''' Raised after a successful insert, update or delete. The host decides how to close or replace
    ''' the control.
    ''' </summary>
    Public Event CerrarElControl()

    ''' <summary>
    ''' Passes the connection and warehouse context to the selector form and shows it modally. A "A"
    ''' in its tbSalir box signals that the user accepted.
    ''' </summary>
    Private Sub btnSeleccionarAnaqueles_Click(sender As Object, e As EventArgs) Handles btnSeleccionarAnaqueles.Click
        frmSeleccionarAnaqueles.Servidor = Me.pSRV
        frmSeleccionarAnaqueles.BaseDeDatos = Me.pBDD
        frmSeleccionarAnaqueles.DGyCP = Me.pDGyCP
        frmSeleccionarAnaqueles.Almacen = Me.pAlmacen
        frmSeleccionarAnaqueles.AlmacenNombre = Me.pAlmacenNombre
        frmSeleccionarAnaqueles.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        frmSeleccionarAnaqueles.ShowDialog()
        If (frmSeleccionarAnaqueles.tbSalir.Text = "A") Then
            'Obtenemos los anaqueles seleccionados
            Dim pNewRow As Object() = New Object(ana_Columnas) {}
            Dim pRenglon As Object(,) = Nothing

            ' Anaqueles is a two-dimensional array with one shelf per index in the second
            ' dimension. Fields 2 to 7 of the first dimension fill grid columns 3 to 8. For
            ' example, UBound(pRenglon, 2) = 2 appends three rows.
            pRenglon = CType(frmSeleccionarAnaqueles.Anaqueles, Object(,))
            If Not IsNothing(pRenglon) Then
                ' Adds one row per selected shelf to the datagridview
                For pIdx As Integer = 0 To UBound(pRenglon, 2)
                    ' The same blank array is reused for each row. The cells are then filled by
                    ' index on the newest row.
                    dgvInventariosA.Rows.Add(pNewRow)
                    dgvInventariosA(0, dgvInventariosA.Rows.Count - 1).Value = pAlmacen
                    dgvInventariosA(1, dgvInventariosA.Rows.Count - 1).Value = pAlmacenNombre
                    ' Key 0 marks the row as not yet saved. The delete handler therefore removes
                    ' it only from the grid, and GrabarRegistro inserts it under the new header
                    ' key.
                    dgvInventariosA(2, dgvInventariosA.Rows.Count - 1).Value = 0
                    dgvInventariosA(3, dgvInventariosA.Rows.Count - 1).Value = pRenglon(2, pIdx)
                    dgvInventariosA(4, dgvInventariosA.Rows.Count - 1).Value = pRenglon(3, pIdx)
                    dgvInventariosA(5, dgvInventariosA.Rows.Count - 1).Value = pRenglon(4, pIdx)
                    dgvInventariosA(6, dgvInventariosA.Rows.Count - 1).Value = pRenglon(5, pIdx)
                    dgvInventariosA(7, dgvInventariosA.Rows.Count - 1).Value = pRenglon(6, pIdx)
                    dgvInventariosA(8, dgvInventariosA.Rows.Count - 1).Value = pRenglon(7, pIdx)
                    dgvInventariosA(9, dgvInventariosA.Rows.Count - 1).Value = ""
                Next
            End If
            frmSeleccionarAnaqueles.Dispose()
        End If
    End Sub

End Class

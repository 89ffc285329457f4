Imports System.Data.OleDb
Imports clsAVI7N
Imports teldeLin
Imports clsBuscarP
Imports clsProcGenerales
Imports System.Windows.Forms
Imports velraTec.norraNixes.wucInventario
''' <summary>
''' The host must set the write-only properties, including Usuario and Proceso, and then call
''' InicializarControl, because nothing is shown or loaded before that call. Proceso "C" adds
''' counted products, "V" overwrites the verification count of the selected row, and any other value
''' leaves the grid for viewing and deleting only.
''' </summary>
Public Class ucCapturarInventario
    ''' <summary>
    ''' When True, BuscarProducto ignores whatever the search dialog returned. It is reset to False
    ''' after every search.
    ''' </summary>
    Dim CerrarPorEscape As Boolean = False
    ''' <summary>
    ''' Raised only from btnAceptar_Click. The control does no closing of its own, so the host
    ''' decides what happens.
    ''' </summary>
    Event CerrarElControl()
    'propiedades
    Dim dsInformacion As New DataSet
    ''' <summary>
    ''' These hold the last grid cell entered, set by CellEnter and RowEnter. btnVerificarClick
    ''' writes into row pRenglon.
    ''' </summary>
    Dim pRenglon As Integer = 0, pColumna As Integer = 0
    ''' <summary>
    ''' Every data call receives these in the order database, server (pBDD, pSVR).
    ''' </summary>
    Dim pSVR As String = Nothing, pBDD As String = Nothing
    ''' <summary>
    ''' Never read here except to pass it on to the product search control.
    ''' </summary>
    Dim pDGyCP As DataSet = Nothing
    '-------------------------------------------------------
    'propiedades generales campos de control
    Dim pIdInventarioE As Integer = 0
    Dim pAlmacen As Integer = 0, pAlmacenNombre As String = Nothing
    Dim pNave As Integer = 0, pNaveNombre As String = Nothing
    Dim pZona As Integer = 0, pZonaNombre As String = Nothing
    Dim pAnaquel As Integer = 0, pAnaquelNombre As String = Nothing
    ''' <summary>
    ''' When this equals 7, clicks on the Eliminar column are ignored.
    ''' </summary>
    Dim pProcesoDeOperacion As Integer = 0
    Dim pUsuario As String = Nothing
    Dim pBorradoCorrecto As Boolean = False
    ''' <summary>
    ''' Compared case-sensitively with "C" and "V". The default "" puts the control in consult mode.
    ''' </summary>
    Dim pProceso As String = ""
    'columnas en grid
    Const pro_IdInventarioD As Integer = 0
    Const pro_Producto As Integer = 1
    Const pro_Descripcion As Integer = 2
    Const pro_Existencia As Integer = 3
    Const pro_FechaCaptura As Integer = 4
    Const pro_UsuarioC As Integer = 5
    Const pro_Verificacion As Integer = 6
    Const pro_FechaVerificacion As Integer = 7
    Const pro_UsuarioV As Integer = 8
    Const pro_Eliminar As Integer = 9
    ''' <summary>
    ''' This is used as the upper bound in New Object(pro_Colmnas), so each row array has slots 0
    ''' through 10.
    ''' </summary>
    Const pro_Colmnas As Integer = 10


    ''' <summary>
    ''' Setters only store the value. Changing a property after InicializarControl has no visible
    ''' effect until it is called again.
    ''' </summary>
    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property IdInventarioE As Integer
        Set(value As Integer)
            pIdInventarioE = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    ''' <summary>
    ''' This and the other location names must be non-Nothing before InicializarControl, which calls
    ''' Trim on each of them.
    ''' </summary>
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property Nave As Integer
        Set(value As Integer)
            pNave = value
        End Set
    End Property
    Public WriteOnly Property NaveNombre As String
        Set(value As String)
            pNaveNombre = value
        End Set
    End Property
    Public WriteOnly Property Zona As Integer
        Set(value As Integer)
            pZona = value
        End Set
    End Property
    Public WriteOnly Property ZonaNombre As String
        Set(value As String)
            pZonaNombre = value
        End Set
    End Property
    Public WriteOnly Property Anaquel As Integer
        Set(value As Integer)
            pAnaquel = value
        End Set
    End Property
    Public WriteOnly Property AnaquelNombre As String
        Set(value As String)
            pAnaquelNombre = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property
    Public WriteOnly Property Proceso As String
        Set(value As String)
            pProceso = value
        End Set
    End Property

    ''' <summary>
    ''' The Id button column loads the row into the capture fields for verification. The Eliminar
    ''' column deletes the product after the user confirms.
    ''' </summary>
    Private Sub dgvInventarioE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventarioE.CellClick
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvInventarioE.Columns(e.ColumnIndex).Name = "dgvIdInventarioD" Then
                '-OBTENER DATOS DEL ITEM SELECCIONADO EN EL GRID PARA MODIFICARLO
                dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow
                dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Green
                ' The literal indexes 0, 1 and 2 equal pro_IdInventarioD, pro_Producto and
                ' pro_Descripcion. tbIdInventarioD is hidden, and btnVerificarClick takes the id
                ' from grid row pRenglon, not from this box.
                tbIdInventarioD.Text = dgvInventarioE.Item(0, e.RowIndex).Value
                tbProducto.Text = dgvInventarioE.Item(1, e.RowIndex).Value
                tbDescripcion.Text = dgvInventarioE.Item(2, e.RowIndex).Value
                ' The quantity resets to 0.000 so the verifier types a fresh count instead of
                ' seeing the captured one.
                tbCantidad.Text = "0.000"
                tbCantidad.Select()
                tbCantidad.Focus()
                tbCantidad.SelectAll()
            ElseIf dgvInventarioE.Columns(e.ColumnIndex).Name = "dgvEliminar" Then
                If pProcesoDeOperacion <> 7 Then
                    dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow
                    ' Refresh paints the row red before the modal MsgBox blocks the UI thread.
                    dgvInventarioE.Refresh()
                    ' vbDefaultButton2 makes Cancel the default button, so pressing Enter keeps
                    ' the product. Only Cancel stops the delete.
                    If MsgBox("El producto: [" & dgvInventarioE.Item(pro_Producto, e.RowIndex).Value.ToString.Trim & "] será eliminado del inventario. Desea continuar?", vbCritical + vbOKCancel + vbDefaultButton2, "BORRAR PRODUCTO DE LA CUENTA") = vbCancel Then
                        dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                        Exit Sub
                    End If
                    'borrar el registro del producto
                    Call BorrarRegistroDeProductos(dgvInventarioE.Item(pro_IdInventarioD, e.RowIndex).Value)
                    If pBorradoCorrecto Then
                        dgvInventarioE.Rows.RemoveAt(e.RowIndex)
                    Else
                        dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvInventarioE.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' CellEnter and RowEnter both keep pRenglon pointing at the row that last received focus.
    ''' </summary>
    Private Sub dgvInventarioE_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventarioE.CellEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        RaiseEvent CerrarElControl()
    End Sub
    'botones de eventos
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        ' IsNumeric is tested first with AndAlso, so empty or non-numeric quantity text shows the
        ' message instead of reaching Decimal.Parse.
        If IsNumeric(tbCantidad.Text) AndAlso Decimal.Parse(tbCantidad.Text) > 0 And tbProducto.Text.Trim.Length > 0 Then
            Call btnAgregarClick()
        Else
            MsgBox("Especifique Producto y Cantidad.", vbCritical, "PRODUCTO Y CANTIDAD")
        End If
    End Sub

    Private Sub btnProducto_Click(sender As Object, e As EventArgs) Handles btnProducto.Click
        Me.Cursor = Cursors.WaitCursor
        Call BuscarProducto()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btnVerificar_Click(sender As Object, e As EventArgs) Handles btnVerificar.Click
        If IsNumeric(tbCantidad.Text) AndAlso Decimal.Parse(tbCantidad.Text) > 0 And tbProducto.Text.Trim.Length > 0 Then
            Call btnVerificarClick()
        Else
            MsgBox("Especifique Producto y Cantidad.", vbCritical, "PRODUCTO Y CANTIDAD")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when tbProducto is not yet in the grid. On a match, Renglon receives that row's
    ''' IdInventarioD (cell 0), not its position: a product in the third row with id 57 is reported
    ''' as [57]. The comparison uses tbProducto.Text untrimmed, which CharacterCasing keeps in
    ''' uppercase.
    ''' </summary>
    Private Function VerificaProductoUnico(ByRef Renglon As Integer)
        'si al  verificar retorna [TRUE] el producro NO existe en el grid por ende puede continuar con la captura del proodtucto
        'si al  verificar retorna [FALSE] el producto YA existe en el grid por ende NO puede continuar agregandose este proodtucto
        Dim vResp As Boolean = True
        For Each row As DataGridViewRow In dgvInventarioE.Rows
            If row.Cells(1).Value = tbProducto.Text Then
                Renglon = row.Cells(0).Value
                vResp = False
                Exit For
            End If
        Next
        Return vResp
    End Function

    'eventos general para los textbox
    Private Sub CamposAlfanumericos_GotFocus(sender As Object, e As EventArgs) Handles tbCantidad.GotFocus, tbProducto.GotFocus
        ' The focused field is painted yellow and its whole text is selected, so typing replaces
        ' it. The Try absorbs failures of the late-bound calls on sender.
        Call oProcGenerales.PintaFondoDelObjeto(sender, Color.Yellow, False)
        Try
            'para los que usan MASK
            sender.Select()
            sender.focus()
            sender.selectall()
        Catch ex As Exception
        End Try
    End Sub
    'TEXTBOX
    Private Sub tbCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCantidad.KeyPress
        ' Enter commits according to the mode: add in "C", verify in "V", nothing in consult mode.
        ' Any other key goes through SoloNumeros, where a returned 0 means the key is rejected.
        Dim KeyAscii As Short = CInt(Asc(UCase(e.KeyChar)))
        If KeyAscii = 13 Then
            If pProceso = "C" Then
                Call btnAgregarClick()
            ElseIf pProceso = "V" Then
                Call btnVerificar_Click(sender, e)
            End If
        Else
            KeyAscii = oProcGenerales.SoloNumeros(KeyAscii, True)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
        ' Marking Enter and Escape as handled keeps the TextBox from processing them after the
        ' commit.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub
    Private Sub tbProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbProducto.KeyPress
        Dim KeyAscii As Short = CInt(Asc(UCase(e.KeyChar)))
        Dim dataResp As OleDbDataReader = Nothing

        If KeyAscii = 13 Then
            ' Enter looks up the trimmed code. If found, it fills the description and calls
            ' btnAgregarClick in capture mode. With the quantity still at 0.000, that call shows the
            ' quantity message and moves focus to tbCantidad.
            dataResp = New clsMantProductos().NombreDelProducto(pBDD, pSVR, tbProducto.Text.Trim)
            If dataResp.HasRows Then
                dataResp.Read()
                tbDescripcion.Text = dataResp("Descripcion").ToString.Trim
                If pProceso = "C" Then btnAgregarClick()
            Else
                MsgBox("El producto no se encuentra registrado. Verifique.", vbExclamation, "PRODUCTO NO REGISTRADO")
            End If
            dataResp.Close()
        Else
            ' Characters rejected by SoloLetrasYNumeros return 0 and are dropped. The caret is
            ' kept at the end of the text.
            KeyAscii = oProcGenerales.SoloLetrasYNumeros(KeyAscii, True, True, True, False)
            sender.Select(sender.Text.Length, 0)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End If
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(Keys.Escape) Then e.Handled = True
    End Sub
    Private Sub dgvInventarioE_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvInventarioE.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub
    Private Sub CamposAlfanumericos_LostFocus(sender As Object, e As EventArgs) Handles tbCantidad.LostFocus, tbProducto.LostFocus
        Try
            ' Restores the normal background that the GotFocus handler replaced with yellow.
            Call oProcGenerales.PintaFondoDelObjeto(sender, SystemColors.Window, False)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The search control's properties must all be set before its InicializarControl, which in turn
    ''' must run before ShowDialog. The result is read only after the dialog closes. An empty
    ''' Producto or any exception while reading the result leaves tbProducto empty.
    ''' </summary>
    Private Sub BuscarProducto()
        Dim oProductos As New frmBuscarProducto
        With oProductos
            .UcBuscarP1.Servidor = pSVR
            .UcBuscarP1.BaseDeDatos = pBDD
            .UcBuscarP1.Almacen = pAlmacen
            .UcBuscarP1.DGyCP = pDGyCP
            .UcBuscarP1.NombreDeUsuario = pUsuario
            .UcBuscarP1.InicializarControl()
            .ShowDialog(Me)
            Try
                If Not CerrarPorEscape Then
                    If .UcBuscarP1.Producto.ToString.Trim.Length > 0 Then
                        tbProducto.Text = .UcBuscarP1.Producto.ToString.Trim
                        tbDescripcion.Text = .UcBuscarP1.ProductoNombre.ToString.Trim
                        tbProducto.Text.Trim()
                    Else
                        tbProducto.Text = ""
                    End If
                End If
                CerrarPorEscape = False

            Catch ex As Exception
                tbProducto.Text = ""
            End Try
        End With
        oProductos.Dispose()
    End Sub

    Private Sub BorrarRegistroDeProductos(IdInventarioD As Integer)
        Dim dataResp As OleDbDataReader = Nothing
        ' The service returns a reader with a Resultado column. Only "NOK" produces a message, and
        ' an empty reader is silently accepted.
        pBorradoCorrecto = True
        dataResp = oMantInventarios.BorrarDatosInventarioD(pBDD, pSVR, pIdInventarioE, IdInventarioD)
        If dataResp.HasRows Then
            dataResp.Read()
            If dataResp("Resultado") = "NOK" Then
                MsgBox("Ocurrio un error al borrar el registro original del producto en la base de datos. Notifique al encargado del sistema.", vbCritical, "ERROR AL BORRAR PRODUCTO DETALLE DE BASE DE DATOS")
                pBorradoCorrecto = False
            End If
        End If
        dataResp.Close()
    End Sub
    ''' <summary>
    ''' The duplicate check applies only in capture mode. Enter in tbProducto reaches here only in
    ''' capture mode.
    ''' </summary>
    Private Sub btnAgregarClick()
        If tbProducto.Text.Trim.Length > 0 Then
            If pProceso = "C" Then
                Dim Renglon As Integer = 0
                If Not VerificaProductoUnico(Renglon) Then
                    MsgBox("El producto ya se tiene registrado en el renglon [" & Renglon.ToString.Trim & "]. Reacomode el producto junto a los demas y modifque la cantidad en el proceso de Verificacion.", vbExclamation, "PRODUCTO DUPLICADO")
                    Exit Sub
                End If
            End If
            Dim dataResp As OleDbDataReader = Nothing
            Dim NuevoRenglon As Object() = New Object(pro_Colmnas) {}
            Dim vCantidad As Decimal = 0.000
            ' The IsNumeric guard turns unparseable text into 0, which falls through to the
            ' "specify a quantity" message instead of throwing.
            If IsNumeric(tbCantidad.Text) Then
                vCantidad = Decimal.Parse(tbCantidad.Text)
            End If
            If vCantidad > 0 Then
                NuevoRenglon(pro_IdInventarioD) = 0
                NuevoRenglon(pro_Producto) = tbProducto.Text.Trim
                NuevoRenglon(pro_Descripcion) = tbDescripcion.Text.Trim
                ' The quantity is shown with thousands separators and three decimals, so 1234.5
                ' becomes "1,234.500". The raw decimal goes to the database.
                NuevoRenglon(pro_Existencia) = Format(vCantidad, "###,###,###,##0.000")
                NuevoRenglon(pro_FechaCaptura) = Format(Now(), "yyyy-MM-dd")
                NuevoRenglon(pro_UsuarioC) = pUsuario

                'insertar en base de datos el producto para ser capturado
                dataResp = New clsMantInventarios().AgregarProductoAInventario(pBDD, pSVR, tbIdInventarioE.Text, pAlmacen, pNave, pZona, pAnaquel, tbProducto.Text, vCantidad, pUsuario)
                If dataResp.HasRows Then
                    dataResp.Read()
                    ' The row keeps id 0 when the service returns no rows.
                    NuevoRenglon(pro_IdInventarioD) = dataResp("IdInventarioD")
                End If
                dataResp.Close()
                ' Only rows added here get the "Eliminar" button text. Rows loaded by
                ' LlenarGridDeProductos leave that cell empty.
                NuevoRenglon(pro_Eliminar) = "Eliminar"
                dgvInventarioE.Rows.Add(NuevoRenglon)
                ' Clearing the fields sets the quantity back to 0.000, so a new count must be
                ' typed before the next add.
                Call InicializaCamposDeCaptura()
                tbProducto.Select()
                tbProducto.SelectAll()
                tbProducto.Focus()
            Else
                MsgBox("Especifique una cantidad de producto para [" & tbProducto.Text.Trim & "].", vbExclamation, "CANTIDAD DE PRODUCTO")
                tbCantidad.Select()
                tbCantidad.Focus()
            End If
        Else
            MsgBox("Indique un código de producto válido.", vbExclamation, "PRODUCTO")
        End If
    End Sub
    ''' <summary>
    ''' The count is written into row pRenglon, the last row entered, whatever product tbProducto
    ''' shows. For example, typing 12 stores "12.000" in the verification column with today's date
    ''' and pUsuario. The grid is updated before the database call, and that call's result is not
    ''' examined.
    ''' </summary>
    Private Sub btnVerificarClick()
        'SUSTITUCIONDE EXISTENCIA
        If pRenglon < 0 OrElse pRenglon >= dgvInventarioE.Rows.Count OrElse dgvInventarioE.Rows(pRenglon).IsNewRow Then
            MsgBox("Seleccione el producto a verificar.", vbExclamation, "PRODUCTO")
            Exit Sub
        End If
        Dim vIdInventarioD As Integer = Integer.Parse(dgvInventarioE(pro_IdInventarioD, pRenglon).Value)
        Dim Cantidad As Decimal = 0.000
        Cantidad = Decimal.Parse(tbCantidad.Text)
        dgvInventarioE(pro_Verificacion, pRenglon).Value = Format(Cantidad, "###,###,###,##0.000")
        dgvInventarioE(pro_FechaVerificacion, pRenglon).Value = Format(Now, "yyyy-MM-dd")
        dgvInventarioE(pro_UsuarioV, pRenglon).Value = pUsuario

        Call New clsMantInventarios().VerificaProductoAInventario(pBDD, pSVR, tbIdInventarioE.Text, vIdInventarioD, tbProducto.Text, Cantidad, pUsuario)
        dgvInventarioE.Refresh()
        Call InicializaCamposDeCaptura()
    End Sub
    ''' <summary>
    ''' The mode is chosen from pProceso: "C" shows only Agregar, "V" shows only Verificar (both
    ''' buttons share one position), and anything else disables input as CONSULTA. The location
    ''' names are then shown and the grid is loaded.
    ''' </summary>
    Public Sub InicializarControl()
        tbIdInventarioE.Text = pIdInventarioE
        If pProceso = "C" Then
            tbProceso.Text = "CAPTURA"
            tbProceso.ForeColor = Color.Blue
            tbProducto.Enabled = True
            tbCantidad.Enabled = True
            btnAgregar.Visible = True
            btnAgregar.Enabled = True
            btnVerificar.Visible = False
            btnVerificar.Enabled = False
        ElseIf pProceso = "V" Then
            tbProceso.Text = "VERIFICACION"
            tbProceso.ForeColor = Color.Green
            tbProducto.Enabled = True
            tbCantidad.Enabled = True
            btnAgregar.Visible = False
            btnAgregar.Enabled = False
            btnVerificar.Visible = True
            btnVerificar.Enabled = True
        Else
            tbProceso.Text = "CONSULTA"
            tbProceso.ForeColor = Color.LightYellow
            tbProducto.Enabled = False
            tbCantidad.Enabled = False
            btnAgregar.Visible = False
            btnAgregar.Enabled = False
            btnVerificar.Visible = False
            btnVerificar.Enabled = False
        End If
        'mostart informacion
        tbAlmacen.Text = pAlmacenNombre.Trim
        tbNave.Text = pNaveNombre.Trim
        tbZona.Text = pZonaNombre.Trim
        tbAnaquel.Text = pAnaquelNombre.Trim
        Call LlenarGridDeProductos()
    End Sub
    ''' <summary>
    ''' Leaves the quantity at "0.000", which fails the greater-than-zero checks until a real count
    ''' is typed.
    ''' </summary>
    Private Sub InicializaCamposDeCaptura()
        'dejar de inmediato listos para cpatuta de producto
        tbProducto.Text = ""
        tbDescripcion.Text = ""
        tbCantidad.Text = "0.000"
    End Sub
    ''' <summary>
    ''' Rows come from a reader loaded into a DataTable. The ValidaNulos helpers replace database
    ''' nulls for each column. Quantities are shown as stored, without the formatting used in
    ''' btnAgregarClick. The rows are appended to whatever the grid already holds. When the reader
    ''' has no rows, the grid is left as it is.
    ''' </summary>
    Private Sub LlenarGridDeProductos()
        Dim oInvnetarios As New clsMantInventarios
        Dim dataInfo As OleDbDataReader = Nothing
        dataInfo = oInvnetarios.ConsultaDatosInventarioDetalle(pBDD, pSVR, pIdInventarioE)
        If dataInfo.HasRows Then
            Dim tabInfo As New DataTable("Productos")
            tabInfo.Load(dataInfo)
            For Each row As DataRow In tabInfo.Rows
                Dim NuevoRenglon As Object() = New Object(pro_Colmnas) {}
                NuevoRenglon(pro_IdInventarioD) = oProcGenerales.ValidaNulosCampoN(row("IdInventarioD"), False)
                NuevoRenglon(pro_Producto) = oProcGenerales.ValidaNulosCampoA(row("Producto"), False)
                NuevoRenglon(pro_Descripcion) = oProcGenerales.ValidaNulosCampoA(row("Descripcion"), False)
                NuevoRenglon(pro_Existencia) = oProcGenerales.ValidaNulosCampoA(row("ExistenciaCaptura"), False)
                NuevoRenglon(pro_FechaCaptura) = oProcGenerales.ValidaNulosCampoDate(row("FechaDeCaptura"), False)
                NuevoRenglon(pro_UsuarioC) = oProcGenerales.ValidaNulosCampoA(row("UsuarioDeCaptura"), False)
                NuevoRenglon(pro_Verificacion) = oProcGenerales.ValidaNulosCampoA(row("ExistenciaVerificacion"), False)
                NuevoRenglon(pro_FechaVerificacion) = oProcGenerales.ValidaNulosCampoDate(row("FechaDeVerificacion"), False)
                NuevoRenglon(pro_UsuarioV) = oProcGenerales.ValidaNulosCampoA(row("UsuarioDeVerificacion"), False)
                dgvInventarioE.Rows.Add(NuevoRenglon)
            Next
        End If
        dataInfo.Close()
    End Sub

End Class

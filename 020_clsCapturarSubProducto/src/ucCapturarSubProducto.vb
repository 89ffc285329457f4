Imports System.IO.Ports
Imports clsProcGenerales

''' <summary>
''' Fills the grid from the SubProductos table on load and lets each quantity be typed in or read
''' from the scale. On acceptance it copies every row into the array exposed by SProductos and then
''' raises SeleccionTerminada. pRenglon is set whenever a row or cell is entered, and it is the row
''' that scale readings, row marking and cell colouring all act on.
''' </summary>
Public Class ucCapturarSubProducto

    ''' <summary>
    ''' Raised each time the user finishes editing a quantity, after the row is marked.
    ''' </summary>
    Public Event InformacionModificada()

    ''' <summary>
    ''' Raised by BotonAceptar only after aSProductos holds every row, so a handler can read
    ''' SProductos at once.
    ''' </summary>
    Public Event SeleccionTerminada()

    Private WithEvents serialPort As New SerialPort
    Private WithEvents timer As New Timer
    Private pServidor As String = Nothing
    Private pBaseDeDatos As String = Nothing
    Private pSubProductos As New DataSet
    ''' <summary>
    ''' BotonAceptar fills it with three rows (product, description, quantity) and one column per
    ''' grid row. It stays Nothing until the first acceptance.
    ''' </summary>
    Private aSProductos(,) As Object = Nothing
    Private pUsarBascula As Boolean = False
    Private pPuerto As Object = Nothing
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so the host must set a real rate before the scale
    ''' is used.
    ''' </summary>
    Private pBaudRate As Integer = Nothing
    Private pDatos As Object = Nothing
    Private pParidad As Object = Nothing
    Private pHandshake As Object = Nothing
    Private pDatosModificados As Boolean = False
    Private ClicEnAceptar As Boolean = False
    ''' <summary>
    ''' pColumna and pRenglon follow the cell last entered. pRenglon starts at 0, which is the row
    ''' Load selects first.
    ''' </summary>
    Private pColumna As Integer = 0
    Private pRenglon As Integer = 0

    ''' <summary>
    ''' Grid column indices, matching the order in which the designer adds the columns.
    ''' </summary>
    Private Const gp_Producto = 0
    Private Const gp_Descripcion = 1
    Private Const gp_Cantidad = 2
    Private Const gp_Ingresado = 3
    ''' <summary>
    ''' Used as the upper bound when Load sizes each placeholder row array, giving five slots.
    ''' </summary>
    Private Const gp_Columnas = 4

    ''' <summary>
    ''' First-dimension indices of aSProductos.
    ''' </summary>
    Private Const ap_Producto = 0
    Private Const ap_Descripcion = 1
    Private Const ap_Cantidad = 2
    ''' <summary>
    ''' An upper bound, not a count: with 4 grid rows, ReDim aSProductos(ap_Elementos, 3) makes
    ''' slots 0 to 2 for each row, a 3 by 4 array.
    ''' </summary>
    Private Const ap_Elementos = 2

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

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

    ''' <summary>
    ''' Before the control loads, this must hold a table named "SubProductos" with the columns
    ''' Producto, Descripcion and CantidadDeProducto. The default empty DataSet has no such table.
    ''' </summary>
    Public Property SubProductos() As DataSet
        Get
            SubProductos = pSubProductos
        End Get
        Set(ByVal Value As DataSet)
            pSubProductos = Value
        End Set
    End Property

    Public WriteOnly Property UsarBascula() As Boolean
        Set(ByVal Value As Boolean)
            pUsarBascula = Value
        End Set
    End Property

    Public WriteOnly Property Puerto() As Object
        Set(ByVal Value As Object)
            pPuerto = Value
        End Set
    End Property

    Public WriteOnly Property BaudRate() As Integer
        Set(ByVal Value As Integer)
            pBaudRate = Value
        End Set
    End Property

    Public WriteOnly Property Datos() As Object
        Set(ByVal Value As Object)
            pDatos = Value
        End Set
    End Property

    Public WriteOnly Property Paridad() As Object
        Set(ByVal Value As Object)
            pParidad = Value
        End Set
    End Property

    Public WriteOnly Property Handshake() As Object
        Set(ByVal Value As Object)
            pHandshake = Value
        End Set
    End Property

    Public ReadOnly Property DatosModificados() As Boolean
        Get
            DatosModificados = pDatosModificados
        End Get
    End Property

    ''' <summary>
    ''' Declared without a type, so it returns Object, and callers cast it back to the
    ''' two-dimensional array described at aSProductos.
    ''' </summary>
    Public ReadOnly Property SProductos()
        Get
            Return aSProductos
        End Get
    End Property

    Private Sub ucCapturarSubProducto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        If ClicEnAceptar Then
        End If
    End Sub

    Private Sub ucCapturarSubProducto_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim vRow As DataRow
        Dim aProductos() As Object

        ClicEnAceptar = False

        Try

            ' DataSource is cleared first because the grid rejects Rows.Clear and Rows.Add while
            ' it is bound.
            dgvProductos.DataSource = Nothing
            dgvProductos.Rows.Clear()

            If pSubProductos.Tables("SubProductos").Rows.Count > 0 Then

                For Each vRow In pSubProductos.Tables("SubProductos").Rows

                    ' Each row is added empty and then filled cell by cell through the index of
                    ' the row just added, Rows.Count - 1.
                    ReDim aProductos(gp_Columnas)

                    dgvProductos.Rows.Add(aProductos)

                    dgvProductos.Item(gp_Producto, dgvProductos.Rows.Count - 1).Value = vRow("Producto")
                    dgvProductos.Item(gp_Descripcion, dgvProductos.Rows.Count - 1).Value = vRow("Descripcion").ToString.Trim
                    dgvProductos.Item(gp_Cantidad, dgvProductos.Rows.Count - 1).Value = vRow("CantidadDeProducto").ToString.Trim
                    ' "Ingresar" marks a row still waiting for its quantity. CellEnter and
                    ' CellBeginEdit compare against this exact text.
                    dgvProductos.Item(gp_Ingresado, dgvProductos.Rows.Count - 1).Value = "Ingresar"

                Next

                dgvProductos.AutoResizeColumns()
                dgvProductos.Focus()
                ' Setting CurrentCell raises RowEnter and CellEnter, so when the scale is in use
                ' its port is opened here for this row.
                dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)

                ' Green marks a read-only quantity fed by the scale; orange-red marks one typed by
                ' hand.
                If pUsarBascula Then
                    dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = True
                    dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.LightGreen

                Else
                    dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = False
                    dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.OrangeRed

                End If


            Else

                ' Shown only when the table exists but has no rows. A missing table or column
                ' throws instead, and the empty Catch leaves the grid blank without a message.
                MsgBox("No se encontraron sub productos para el Kit especificado. Verifique", MsgBoxStyle.Exclamation, "NO HAY SUB PRODUCTOS")

            End If

        Catch ex As Exception

        End Try

    End Sub


    Private Sub dgvProductos_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvProductos.CellBeginEdit

        ' Once a row reads "Ingresado", the user can no longer edit its quantity. Cancelling here
        ' blocks only user editing, not values set from code.
        If e.ColumnIndex = gp_Cantidad Then
            If dgvProductos.Item(gp_Ingresado, e.RowIndex).Value = "Ingresado" Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub dgvProductos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellClick

        ' A click on the row header reports column -1 and is ignored.
        If e.ColumnIndex >= 0 Then
            If dgvProductos.Columns(e.ColumnIndex).Name = "dgvIngresado" Then

                ' CellEnter runs before CellClick, so pRenglon already points at the row whose
                ' button was pressed.
                MarcaRenglonIngresado()

            End If
        End If

    End Sub


    ''' <summary>
    ''' Marks the row in pRenglon as done and stops the polling timer, then either moves to the next
    ''' row's quantity cell or sends focus to the accept button. Moving to the next
    ''' row's quantity cell can open the scale for that row through RowEnter and CellEnter.
    ''' </summary>
    Private Sub MarcaRenglonIngresado()

        dgvProductos.Item(gp_Ingresado, pRenglon).Value = "Ingresado"

        Try
            timer.Stop()

        Catch ex As Exception

        End Try

        ' Example: with 3 rows, Rows.Count - 1 is 2, so rows 0 and 1 advance and row 2 hands focus
        ' to the button.
        If dgvProductos.Rows.Count - 1 > pRenglon Then

            ' When this is reached from CellEndEdit, the grid can refuse to change its current
            ' cell. The Try keeps the row marked even then.
            Try
                dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon + 1)
            Catch ex As Exception
            End Try

        Else

            btnAceptar.Select()
            btnAceptar.Focus()

        End If


    End Sub


    ''' <summary>
    ''' Double-clicking any cell accepts the grid as it stands, without the zero-quantity check that
    ''' the accept button performs.
    ''' </summary>
    Private Sub dgvProductos_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellDoubleClick


        BotonAceptar()


    End Sub


    ''' <summary>
    ''' Reached only after the user edits a cell. Scale readings set Value directly and do not pass
    ''' through here.
    ''' </summary>
    Private Sub dgvProductos_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEndEdit

        If e.ColumnIndex = gp_Cantidad Then

            MarcaRenglonIngresado()

            ' Set before the event is raised, so a handler of InformacionModificada sees
            ' DatosModificados as True.
            pDatosModificados = True
            RaiseEvent InformacionModificada()

        End If


    End Sub

    ''' <summary>
    ''' Scale input is enabled only for a quantity cell whose row still reads "Ingresar".
    ''' </summary>
    Private Sub dgvProductos_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.CellEnter


        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex

        If pUsarBascula Then
            If e.ColumnIndex = gp_Cantidad Then
                If dgvProductos.Item(gp_Ingresado, pRenglon).Value = "Ingresar" Then
                    HabilitarBascula()
                End If
            End If


        End If


    End Sub

    ''' <summary>
    ''' Stops at the first row whose quantity is empty, zero or not numeric, and shows a message
    ''' naming that product. For example, "abc" fails IsNumeric, so the quantity stays 0.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click


        Dim Fila As DataGridViewRow

        Dim pCantidadDeProducto As Decimal
        Dim pProducto As Object
        Dim pDescripcion As Object
        Dim lPuedeSalir As Boolean = True

        For Each Fila In dgvProductos.Rows

            pCantidadDeProducto = 0
            pProducto = Nothing
            pDescripcion = Nothing

            pProducto = Fila.Cells(gp_Producto).Value.ToString.Trim
            pDescripcion = Fila.Cells(gp_Descripcion).Value.ToString.Trim

            ' A cell holding "2.5" passes IsNumeric and converts to 2.5.
            If IsNumeric(CantidadSinUnidad(Fila.Cells(gp_Cantidad).Value)) Then
                pCantidadDeProducto = CantidadSinUnidad(Fila.Cells(gp_Cantidad).Value)
            End If

            If pCantidadDeProducto = 0 Then
                lPuedeSalir = False
                MsgBox("Debe indicar la cantidad de producto para [" & pProducto.trim & " " & pDescripcion.trim & "]", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ESPECIFIQUE UNA CANTIDAD")
                Exit For
            End If

        Next

        If lPuedeSalir Then
            ClicEnAceptar = True
            BotonAceptar()
        End If

    End Sub

    ''' <summary>
    ''' Commits the edit as soon as the cell turns dirty, so the cell value and DatosModificados
    ''' update without waiting for the user to leave the cell.
    ''' </summary>
    Private Sub dgvImpTra_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvProductos.CurrentCellDirtyStateChanged

        If Me.dgvProductos.IsCurrentCellDirty Then

            Me.dgvProductos.CommitEdit(DataGridViewDataErrorContexts.Commit)
            pDatosModificados = True

        End If

    End Sub

    ''' <summary>
    ''' Insert or Enter accept at once through BotonAceptar, without the checks in btnAceptar_Click.
    ''' </summary>
    Private Sub dgvProductos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvProductos.KeyDown

        If e.KeyCode = Keys.Insert Or e.KeyCode = Keys.Enter Then

            BotonAceptar()

        End If

    End Sub

    Private Sub dgvProductos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvProductos.KeyPress


    End Sub

    ''' <summary>
    ''' When the row changes, this fires before CellEnter. It opens the scale for a quantity cell
    ''' without checking the row's Ingresado text, and in manual mode it paints the quantity cell
    ''' yellow.
    ''' </summary>
    Private Sub dgvProductos_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvProductos.RowEnter


        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex

        If pUsarBascula Then

            If pColumna = gp_Cantidad Then

                HabilitarBascula()

            End If


        Else

            dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.Yellow

        End If


    End Sub

    ''' <summary>
    ''' Runs every 500 ms once HabilitarBascula has opened the port, writing the request string to
    ''' the scale.
    ''' </summary>
    Private Sub timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer.Tick

        serialPort.Write("0P")
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shared by the accept button, double-click and the Enter and Insert keys. It stops polling,
    ''' copies every row into aSProductos and raises SeleccionTerminada. Quantities that are not
    ''' numeric are stored as 0.
    ''' </summary>
    Private Sub BotonAceptar()

        Dim Fila As DataGridViewRow
        Dim e As Exception

        ClicEnAceptar = True

        Try
            timer.Stop()

        Catch e

        End Try

        Dim pCantidadDeProducto As Decimal
        Dim pProducto As Object
        Dim pDescripcion As Object

        ' Sized from the current row count, so every grid row has a column in the array.
        ReDim aSProductos(ap_Elementos, dgvProductos.Rows.Count - 1)


        For Each Fila In dgvProductos.Rows

            pCantidadDeProducto = 0
            pProducto = Nothing
            pDescripcion = Nothing

            pProducto = Fila.Cells(gp_Producto).Value.ToString.Trim
            pDescripcion = Fila.Cells(gp_Descripcion).Value.ToString.Trim


            If IsNumeric(CantidadSinUnidad(Fila.Cells(gp_Cantidad).Value)) Then
                pCantidadDeProducto = CantidadSinUnidad(Fila.Cells(gp_Cantidad).Value)
            End If


            ' Using Fila.Index places each row at the same position it holds in the grid.
            aSProductos(ap_Producto, Fila.Index) = pProducto
            aSProductos(ap_Descripcion, Fila.Index) = pDescripcion
            aSProductos(ap_Cantidad, Fila.Index) = pCantidadDeProducto

        Next

        Dim o As New clsSeleccionTerminada
        o.ErrorNumber = SeleccionTerminadaEstatus.SeleccionRealizada
        o.Message = "Registro seleccionado."

        RaiseEvent SeleccionTerminada()

    End Sub


    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so parsing and the grid update are sent
    ''' through Me.Invoke to the UI thread.
    ''' </summary>
    Private Sub serialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles serialPort.DataReceived

        Try

            ' ReadLine waits for a complete line. With the 500 ms ReadTimeout, an unfinished line
            ' throws and ends in the message below.
            Dim pDato As String = serialPort.ReadLine
            '"+00000.09Kg"
            '"000000 00 KG"
            '"0000.002 LB"

            If Not IsNothing(pDato) Then
                Me.Invoke(Sub()


                              Dim ii As Integer = 0
                              Dim iiSpace As Integer = 0
                              Dim pPeso As Object = Nothing
                              Dim pUnidadCompra As String = ""
                              Dim pDatoLimpio As String = Nothing

                              pDatoLimpio = oProcGenerales.QuitarSaltosYTabuladores(pDato)

                              'revisar si trae clave de kilos
                              ii = pDatoLimpio.ToUpper.IndexOf("KG")
                              ' Units are tried in the order KG, LB, OZ on upper-cased text, so
                              ' "Kg" matches. If none is found, ii stays -1 and no number is
                              ' parsed.
                              If ii >= 0 Then
                                  pUnidadCompra = "KG"
                              Else
                                  'revisar si trae clave de libras
                                  ii = pDatoLimpio.ToUpper.IndexOf("LB")
                                  If ii >= 0 Then
                                      pUnidadCompra = "LB"
                                  Else
                                      'revisar si trae clave de onzas
                                      ii = pDatoLimpio.ToUpper.IndexOf("OZ")
                                      If ii >= 0 Then
                                          pUnidadCompra = "OZ"
                                      End If
                                  End If
                              End If

                              ' Example: for "+00000.09Kg", ii is 9, the zero-based start of the
                              ' unit. InStrRev from position 8 finds no space and returns 0, so
                              ' Mid takes 9 characters from position 1, "+00000.09", which parses
                              ' to 0.09.
                              If ii >= 0 Then
                                  'checar el espacio
                                  iiSpace = InStrRev(pDatoLimpio, " ", ii - 1)
                                  pPeso = Decimal.Parse(Mid(pDatoLimpio, iiSpace + 1, ii - iiSpace))

                              End If

                              ' The cell in row pRenglon receives text such as "0.09 KG", the
                              ' number and unit together.
                              If Not IsNothing(pPeso) Then
                                  dgvProductos.Item(gp_Cantidad, pRenglon).Value = pPeso.ToString & " " & pUnidadCompra
                              End If


                          End Sub)


            End If

        Catch ex As Exception
            MsgBox("Error: Serial Port read timed out. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Locks the current quantity cell for scale input, reopens the port with the host's settings
    ''' and starts polling. Any failure shows a message and turns the cell back into an editable
    ''' orange-red one.
    ''' </summary>
    Private Sub HabilitarBascula()

        dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = True

        Try
            dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.LightGreen
            dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)
        Catch ex As Exception

        End Try

        Dim bb() As String = SerialPort.GetPortNames

        Try
            ' PortName cannot change while the port is open, so any earlier session is closed
            ' first.
            If serialPort.IsOpen Then
                serialPort.Close()
            End If

            serialPort.PortName = CType(pPuerto, String)
            serialPort.BaudRate = pBaudRate
            ' Datos holds text such as "8 bit"; removing "bit" and trimming leaves "8". Text that
            ' does not parse throws and falls to the outer Catch.
            serialPort.DataBits = Integer.Parse(Trim(Replace(pDatos, "bit", "")))

            ' The numbers are the Parity values None, Odd and Even. Any other text leaves the
            ' port's previous parity in place.
            Select Case pParidad.ToString.Trim

                Case "Ninguno"
                    serialPort.Parity = 0
                Case "Non"
                    serialPort.Parity = 1
                Case "Par"
                    serialPort.Parity = 2

            End Select

            serialPort.StopBits = 1

            ' Likewise, these are Handshake None and XOnXOff. The StopBits value 1 set above is
            ' StopBits.One.
            Select Case pHandshake.ToString.Trim
                Case "Ninguno"
                    serialPort.Handshake = 0
                Case "XOnXOff"
                    serialPort.Handshake = 1
            End Select

            serialPort.ReadTimeout = 500
            serialPort.WriteTimeout = 500

            ' The port is opened only if its name is in the system's current port list; otherwise
            ' the cell reverts to manual entry.
            If SerialPort.GetPortNames.Contains(serialPort.PortName.ToString.Trim) Then

                Try

                    serialPort.Open()

                    'Timer de control. Si deja de hacer poll, el software Solo Báscula deja de mandar la cantidad
                    timer.Interval = 500
                    timer.Start()

                    dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.LightGreen
                    dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)

                Catch ex As Exception

                    ' The port is closed and the cell reverts to manual entry, so a quantity can
                    ' still be typed.
                    MsgBox("Error al abrir el puerto serial " & serialPort.PortName & ". Notifique a su administrador de sistemas.", MsgBoxStyle.Exclamation, "ERROR PUERTO SERIAL")
                    If serialPort.IsOpen Then
                        serialPort.Close()
                    End If

                    dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = False
                    dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.OrangeRed
                    dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)

                End Try

            Else

                MessageBox.Show("El puerto " & serialPort.PortName & " no está disponible.")
                If serialPort.IsOpen Then
                    serialPort.Close()
                End If
                dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = False
                dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.OrangeRed
                dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)

            End If

        Catch ex As Exception

            MsgBox("Error " & ex.Message)
            If serialPort.IsOpen Then
                serialPort.Close()
            End If
            dgvProductos.Item(gp_Cantidad, pRenglon).ReadOnly = False
            dgvProductos.Item(gp_Cantidad, pRenglon).Style.BackColor = Color.OrangeRed
            dgvProductos.CurrentCell = dgvProductos(gp_Cantidad, pRenglon)

        End Try

    End Sub

    Private Function CantidadSinUnidad(ByVal pValor As Object) As Object
        If IsNothing(pValor) Then Return pValor
        Dim pTexto As String = pValor.ToString.Trim
        For Each pUnidad As String In {"KG", "LB", "OZ"}
            If pTexto.ToUpper.EndsWith(" " & pUnidad) Then
                Return pTexto.Substring(0, pTexto.Length - pUnidad.Length).Trim
            End If
        Next
        Return pValor
    End Function

End Class

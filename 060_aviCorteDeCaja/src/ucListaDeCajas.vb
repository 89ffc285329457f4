Imports System.Data.OleDb
Imports clsAVI7N
Imports clsImprimirDetalleMovimientos
Imports System.Windows.Forms

''' <summary>
''' Lists the cash registers of one warehouse in a grid and lets the user either open the
''' shift-closing form or print a movements report for the chosen register. The host sets the
''' connection, warehouse, user, prefix and mode through write-only properties before the control
''' loads. Load then shows the warehouse name, queries the registers when the warehouse number is
''' positive, and shows only the button that matches the mode. RowEnter stores the current row in
''' pRenglon and copies that row's register number into tbCajaSeleccionada. Both button handlers
''' read that row and that text box, so they act on whichever row the user last entered.
''' </summary>
Public Class ucListaDeCajas
    Private pSRV As String = ""
    Private pBDD As String = ""
    Private pAlmacen As Integer = 0
    Private pAlmacenNombre As String = Nothing
    Private pUsuario As String = Nothing
    Private pPFijo As Object = Nothing
    Private pFuncion As String = Nothing
    ''' <summary>
    ''' Row index of the last row entered, written by dgvCajas_RowEnter. Both button handlers use it
    ''' to read printer values; it starts at 0.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0

    ''' <summary>
    ''' These indexes must follow the order of Columns.AddRange in the designer.
    ''' AllowUserToOrderColumns lets users change only DisplayIndex, so Item(column, row) still
    ''' finds the same data after a user drag.
    ''' </summary>
    Private Const dgv_Almacen As Integer = 0
    Private Const dgv_Caja As Integer = 1
    Private Const dgv_Descripcion As Integer = 2
    Private Const dgv_MostrarCodigoProducto As Integer = 3
    Private Const dgv_FolioVenta As Integer = 4
    Private Const dgv_FolioPagos As Integer = 5
    Private Const dgv_ConsecutivoGeneral As Integer = 6
    Private Const dgv_LFacturas As Integer = 7
    Private Const dgv_CFacturas As Integer = 8
    Private Const dgv_LComplementoPagos As Integer = 9
    Private Const dgv_CComplementoPagos As Integer = 10
    Private Const dgv_LNotasCredito As Integer = 11
    Private Const dgv_CNotasCredito As Integer = 12
    Private Const dgv_LTraslados As Integer = 13
    Private Const dgv_CTraslados As Integer = 14
    Private Const dgv_LRetenciones As Integer = 15
    Private Const dgv_CRetenciones As Integer = 16
    Private Const dgv_MostrarImpresion As Integer = 17
    Private Const dgv_ImpresoraT1 As Integer = 18
    Private Const dgv_TipoDeImpresoraTT As Integer = 19
    Private Const dgv_DescripcionTT As Integer = 20
    Private Const dgv_MembreteTT As Integer = 21
    Private Const dgv_LeyendaTT As Integer = 22
    Private Const dgv_EAITT As Integer = 23
    Private Const dgv_ITT48 As Integer = 24
    Private Const dgv_ITT58 As Integer = 25
    Private Const dgv_ITT80 As Integer = 26
    Private Const dgv_ITTMAC As Integer = 27
    Private Const dgv_ImpresoraT2 As Integer = 28
    Private Const dgv_TipoDeImpresoraMT As Integer = 29
    Private Const dgv_DescripcionMT As Integer = 30
    Private Const dgv_MembreteMT As Integer = 31
    Private Const dgv_LeyendaMT As Integer = 32
    Private Const dgv_IEIMT As Integer = 33
    Private Const dgv_EAIMT As Integer = 34
    Private Const dgv_IMT48 As Integer = 35
    Private Const dgv_IMT58 As Integer = 36
    Private Const dgv_IMT80 As Integer = 37
    Private Const dgv_IMTMAC As Integer = 38
    Private Const dgv_ImpresoraD As Integer = 39
    Private Const dgv_TipoDeImpresoraD As Integer = 40
    Private Const dgv_DescripcionD As Integer = 41
    Private Const dgv_IDMAC As Integer = 42
    Private Const dgv_UsarBascula As Integer = 43
    Private Const dgv_Puerto As Integer = 44
    Private Const dgv_VendorId As Integer = 45
    Private Const dgv_ProductId As Integer = 46
    Private Const dgv_BaudRate As Integer = 47
    Private Const dgv_Datos As Integer = 48
    Private Const dgv_StopBits As Integer = 49
    Private Const dgv_Paridad As Integer = 50
    Private Const dgv_HandShake As Integer = 51
    Private Const dgv_Usuario As Integer = 52
    Private Const dgv_FechaDeActualizacion As Integer = 53
    ''' <summary>
    ''' Column count, passed to LlenarGridCajas together with the grid.
    ''' </summary>
    Private Const dgv_Columnas As Integer = 54

    ''' <summary>
    ''' Supplies the per-warehouse register query used by BuscarInformacion.
    ''' </summary>
    Private oMantCajas As New clsMantCajas()

    ''' <summary>
    ''' These setters only store values. They must run before the Load event, which reads them.
    ''' </summary>
    Public WriteOnly Property SRV() As String
        Set(value As String)
            pSRV = value
        End Set
    End Property

    Public WriteOnly Property BDD() As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property AlmacenNombre() As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Passed unchanged to both the closing form and the movements report.
    ''' </summary>
    Public WriteOnly Property Prefijo() As Object
        Set(value As Object)
            pPFijo = value
        End Set
    End Property

    ''' <summary>
    ''' "DALRIVIK" shows only the closing button, "MDC" shows only the movements button, and any other
    ''' value hides both.
    ''' </summary>
    Public WriteOnly Property Funcion() As String
        Set(value As String)
            pFuncion = value
        End Set
    End Property


    ''' <summary>
    ''' Copies the ticket printer names and the 48/58/80 width flags of both ticket printers from
    ''' row pRenglon. It takes the register number from tbCajaSeleccionada and passes everything to
    ''' a new frmCorteDeCaja.
    ''' </summary>
    Private Sub btnCorteDeCaja_Click(sender As Object, e As EventArgs) Handles btnCorteDeCaja.Click

        Dim lImpresora1 As Object = Nothing
        Dim lITT48 As Boolean = False
        Dim lITT58 As Boolean = False
        Dim lITT80 As Boolean = False

        Dim lImpresora2 As Object = Nothing
        Dim lIMT48 As Boolean = False
        Dim lIMT58 As Boolean = False
        Dim lIMT80 As Boolean = False


        If Not IsNumeric(Me.tbCajaSeleccionada.Text) OrElse pRenglon < 0 OrElse pRenglon >= dgvCajas.Rows.Count Then
            MsgBox("No ha seleccionado una caja para realizar el corte.", vbExclamation, "CAJA NO SELECCIONADA")
            Exit Sub
        End If

        lImpresora1 = dgvCajas.Item(dgv_ImpresoraT1, pRenglon).Value
        lITT48 = dgvCajas.Item(dgv_ITT48, pRenglon).Value
        lITT58 = dgvCajas.Item(dgv_ITT58, pRenglon).Value
        lITT80 = dgvCajas.Item(dgv_ITT80, pRenglon).Value

        lImpresora2 = dgvCajas.Item(dgv_ImpresoraT2, pRenglon).Value
        lIMT48 = dgvCajas.Item(dgv_IMT48, pRenglon).Value
        lIMT58 = dgvCajas.Item(dgv_IMT58, pRenglon).Value
        lIMT80 = dgvCajas.Item(dgv_IMT80, pRenglon).Value

        Dim lImpresoraDoc As Object = dgvCajas.Item(dgv_ImpresoraD, pRenglon).Value

        Dim lFrmCorteDeCaja As New frmCorteDeCaja()
        With lFrmCorteDeCaja.UcCorteDeCaja1
            .Servidor = pSRV
            .BaseDeDatos = pBDD
            .Almacen = pAlmacen
            .AlmacenNombre = pAlmacenNombre
            .Caja = CInt(Me.tbCajaSeleccionada.Text)
            .NombreDeUsuario = pUsuario
            .MostrarImpresion = True
            .Impresora1 = lImpresora1
            .ITT48 = lITT48
            .ITT58 = lITT58
            .ITT80 = lITT80
            .Impresora2 = lImpresora2
            .IMT48 = lIMT48
            .IMT58 = lIMT58
            .IMT80 = lIMT80
            .Prefijo = pPFijo
        End With
        ' Show is modeless, so the handler returns at once and each click opens a separate closing
        ' form.
        lFrmCorteDeCaja.StartPosition = FormStartPosition.CenterScreen
        lFrmCorteDeCaja.Show()

    End Sub

    ''' <summary>
    ''' Prints the movements report for the register in tbCajaSeleccionada, using the document
    ''' printer from row pRenglon.
    ''' </summary>
    Private Sub btnMovimientosDeCaja_Click(sender As Object, e As EventArgs) Handles btnMovimientosDeCaja.Click

        Dim oREP As New clsImprimirDetalleMovimientos.clsImprimirDetalleMovimientos()
        Dim lCaja As Integer = 0
        Dim lImpresora As Object = Nothing

        ' Empty or non-numeric text leaves lCaja at 0, which leads to the warning below. For
        ' example, "3" becomes 3 and the report is printed.
        If IsNumeric(tbCajaSeleccionada.Text) Then
            lCaja = tbCajaSeleccionada.Text
        End If

        ' The text box is blank when the entered row has no positive register number, so this
        ' check also catches that case.
        If lCaja > 0 Then
            lImpresora = dgvCajas.Item(dgv_ImpresoraD, pRenglon).Value
            Dim lConsecutivo As Integer = oREP.ImprimirDetalleDeMovimientos(pSRV, pBDD, pAlmacen, pAlmacenNombre, lCaja,
                                                                       True, lImpresora, 1, pPFijo)
        Else
            MsgBox("No ha seleccionado una caja para generar el reporte.", vbExclamation, "CAJA NO SELECCIONADA")
        End If


    End Sub

    ''' <summary>
    ''' Records only the column index. The row index comes from RowEnter.
    ''' </summary>
    Private Sub dgvCajas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCajas.CellEnter

        pColumna = e.ColumnIndex

    End Sub

    ''' <summary>
    ''' Any exception is reported in a message box. For example, if AlmacenNombre was never set,
    ''' Trim throws before the mode switch runs, and both buttons keep their designer settings.
    ''' </summary>
    Private Sub ucCajas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Me.tbAlmacenNombre.Text = pAlmacenNombre.Trim
            ' A warehouse number of 0 or less skips the query and leaves the grid empty.
            If pAlmacen > 0 Then
                BuscarInformacion()
            End If

            If pFuncion = "DALRIVIK" Then
                btnCorteDeCaja.Visible = True
                btnCorteDeCaja.Enabled = True
                btnMovimientosDeCaja.Visible = False
                btnMovimientosDeCaja.Enabled = False
            ElseIf pFuncion = "MDC" Then
                btnCorteDeCaja.Visible = False
                btnCorteDeCaja.Enabled = False
                btnMovimientosDeCaja.Visible = True
                btnMovimientosDeCaja.Enabled = True
            Else
                btnCorteDeCaja.Visible = False
                btnCorteDeCaja.Enabled = False
                btnMovimientosDeCaja.Visible = False
                btnMovimientosDeCaja.Enabled = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")

        End Try

    End Sub

    ''' <summary>
    ''' Keeps pRenglon and the register text box in step with the current row. Column 1 is the Caja
    ''' column. A cell holding 2 shows "2", while a blank, non-numeric or zero cell clears the box.
    ''' </summary>
    Private Sub dgvCajas_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCajas.RowEnter

        Dim lCaja As Integer = 0

        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex

        If IsNumeric(dgvCajas.Item(1, e.RowIndex).Value) Then
            lCaja = CInt(dgvCajas.Item(1, e.RowIndex).Value)
        End If

        If lCaja > 0 Then
            Me.tbCajaSeleccionada.Text = lCaja
        Else
            Me.tbCajaSeleccionada.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Reloads the grid from the register query. An empty result leaves the grid cleared rather
    ''' than showing the previous warehouse's rows.
    ''' </summary>
    Private Sub BuscarInformacion()

            Dim oDR2 As OleDbDataReader = Nothing
            Dim oDataSet As New DataSet

            ' DoEvents lets the wait cursor paint before the query blocks the UI thread.
            Cursor = Cursors.WaitCursor : Application.DoEvents()
            Try
            ' DataGridView refuses Rows.Clear while bound, so the DataSource is detached first.
            dgvCajas.DataSource = Nothing
            dgvCajas.Rows.Clear()

            ' BUSCAR INFORMACION
            oDR2 = oMantCajas.ConsultaCajasPorAlmacen(pBDD, pSRV, pAlmacen)

            ' The "Cajas" table is created only when the reader has rows. The Contains check below
            ' therefore handles the empty case.
            If oDR2.HasRows Then
                oDataSet.Tables.Add("Cajas")
                oDataSet.Tables("Cajas").Load(oDR2)
            End If

            If oDataSet.Tables.Contains("Cajas") Then
                If oDataSet.Tables("Cajas").Rows.Count > 0 Then
                    LlenarGridCajas(oDataSet, dgvCajas, dgv_Columnas)
                End If
            End If

            Finally
                If oDR2 IsNot Nothing Then oDR2.Close()
                Cursor = Cursors.Default : Application.DoEvents()
            End Try

    End Sub

    ''' <summary>
    ''' Copies the rows of table "Cajas" into the designer's columns of Grid, by position: the
    ''' query's first Columnas columns in the order of the dgv_ constants, the check box columns as
    ''' True or False. The first row becomes the
    ''' current one, so its register number stands in tbCajaSeleccionada.
    ''' </summary>
    Private Sub LlenarGridCajas(ByVal DS As DataSet, ByVal Grid As DataGridView, ByVal Columnas As Integer)
        For Each Renglon As DataRow In DS.Tables("Cajas").Rows
            Dim Valores(Columnas - 1) As Object
            For c As Integer = 0 To Math.Min(Columnas, DS.Tables("Cajas").Columns.Count) - 1
                Valores(c) = Renglon(c)
                If TypeOf Grid.Columns(c) Is DataGridViewCheckBoxColumn Then Valores(c) = Not IsDBNull(Valores(c)) AndAlso CBool(Valores(c))
            Next
            Grid.Rows.Add(Valores)
        Next
        Grid.AutoResizeColumns()
    End Sub

End Class

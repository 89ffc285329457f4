Public Class ucEstadoDeCuenta
    ''' <summary>
    ''' Name of the back colour ("Orange", "White" or "LightGreen") of the kind of row being summed
    ''' in Panel2. An empty string means no kind has been fixed yet. The double-click handler sets
    ''' it, and ResetearSeleccion leaves it unchanged, so after a reset a row of another kind still
    ''' asks for confirmation.
    ''' </summary>
    Private pColorEnProceso As String = ""
    ''' <summary>
    ''' Column indexes into dgvDetalle. They must follow the order of the designer's
    ''' Columns.AddRange call. Inserting or moving a column there without renumbering these makes
    ''' every dgvDetalle(ec_X, r) read the wrong cell.
    ''' </summary>
    Const ec_Letra = 0
    Const ec_IdVentaE = 1
    Const ec_IdAbonoE = 2
    Const ec_Fecha = 3
    Const ec_Hora = 4
    Const ec_Almacen = 5
    Const ec_Caja = 6
    Const ec_Operacion = 7
    Const ec_Abonos = 8
    Const ec_Cargo = 9
    Const ec_Abono = 10
    Const ec_Pago = 11
    Const ec_Interes = 12
    Const ec_InteresM = 13
    Const ec_GastosC = 14
    Const ec_BonificacionI = 15
    Const ec_BonificacionIM = 16
    Const ec_BonificacionGC = 17
    Const ec_Saldo = 18
    Const ec_Usuario = 19
    Const ec_ColorO = 20
    Const ec_Articulos = 21
    ''' <summary>
    ''' Number of columns in that list, from ec_Letra (0) to ec_Articulos (21).
    ''' </summary>
    Const ec_Columnas = 22

    ''' <summary>
    ''' Connection values, customer and mode are pushed in through the write-only properties below.
    ''' They must be set before GenerarEstadoDeCuenta or ProcesoCliente runs, because nothing here
    ''' reads them back or checks them except pCliente &gt; 0.
    ''' </summary>
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pCliente As Integer = 0
    Dim pClienteNombre As String = ""
    Dim pProcesoDirecto As Boolean = False

    Dim pColumna As Integer = 0
    Dim pRenglon As Integer = 0

    ''' <summary>
    ''' Data access object whose DSEstadoDeCuentaPorCliente call supplies the "EDC" table that fills
    ''' the grid.
    ''' </summary>
    Dim oEDC As New clsAVI7N.clsEstadoDeCuenta

    Public WriteOnly Property Servidor() As String
        Set(ByVal pValue As String)
            pServidor = pValue
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal pValue As String)
            pBaseDeDatos = pValue
        End Set
    End Property

    Public WriteOnly Property Cliente() As Integer
        Set(ByVal pValue As Integer)
            pCliente = pValue
        End Set
    End Property

    Public WriteOnly Property ClienteNombre() As String
        Set(ByVal pValue As String)
            pClienteNombre = pValue
        End Set
    End Property

    ''' <summary>
    ''' When True, ProcesoCliente locks the customer box and the Cliente and Procesar buttons, so
    ''' the statement stays tied to the customer set by the host.
    ''' </summary>
    Public WriteOnly Property ProcesoDirecto() As Boolean
        Set(ByVal pValue As Boolean)
            pProcesoDirecto = pValue
        End Set
    End Property

    ''' <summary>
    ''' Puts every highlighted row back to its own colour, zeroes the Panel2 boxes and hides the
    ''' panel.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ResetearSeleccion()
    End Sub

    Private Sub dgvDetalle_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellClick
        Dim pIdVentaE As Integer

        ' Header clicks arrive with a row or column index of -1 and are ignored. The grid is
        ' disabled while a click is handled so a second click cannot start a nested call.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            dgvDetalle.Enabled = False
            Select Case dgvDetalle.Columns(e.ColumnIndex).Name
                Case "dgvArticulos"
                    ' Only orange rows (Letra "A") get the "Articulos" caption from
                    ' ColoreaRenglonesGridEstadoDeCuenta, so the button does nothing on payment or
                    ' instalment rows.
                    If dgvDetalle(ec_Articulos, e.RowIndex).Value = "Articulos" Then
                        pIdVentaE = 0
                        ' The credit id is converted from the cell object by late binding. Only a
                        ' positive id is passed to MostrarVenta.
                        pIdVentaE = dgvDetalle(ec_IdVentaE, e.RowIndex).Value
                        If pIdVentaE > 0 Then
                            MostrarVenta(pIdVentaE)
                        End If
                    End If
            End Select
            dgvDetalle.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Double-clicking a row adds it to, or removes it from, a running selection summed into
    ''' Panel2. The Panel2 text boxes are the only place the running sums live between clicks: each
    ''' call parses them, updates them from the clicked row's cells and writes them back formatted.
    ''' The row's back colour tells which kind it is and whether it is already selected (Yellow).
    ''' The original colour name is parked in the hidden ColorO cell so it can be restored.
    ''' </summary>
    Private Sub dgvDetalle_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellDoubleClick
        Dim Cargo As Decimal = 0
        Dim Abono As Decimal = 0
        Dim Pago As Decimal = 0
        Dim Interes As Decimal = 0
        Dim InteresM As Decimal = 0
        Dim GastosC As Decimal = 0
        Dim BonificacionI As Decimal = 0
        Dim BonificacionIM As Decimal = 0
        Dim BonificacionGC As Decimal = 0

        Dim SCredito As Decimal = 0
        Dim SAbono As Decimal = 0
        Dim SPago As Decimal = 0
        Dim SInteres As Decimal = 0
        Dim SInteresM As Decimal = 0
        Dim SGastosC As Decimal = 0
        Dim SBInteres As Decimal = 0
        Dim SBInteresM As Decimal = 0
        Dim SBGastosC As Decimal = 0
        Dim STotal As Decimal = 0

        If e.RowIndex >= 0 Then
            ' IsNumeric accepts the thousands separators that Format puts in, so "1,234.50" parses
            ' back to 1234.50 with the current culture. A box that is not numeric leaves its sum
            ' at 0.
            If IsNumeric(tbSCredito.Text) Then
                SCredito = Decimal.Parse(tbSCredito.Text)
            End If
            If IsNumeric(tbSAbono.Text) Then
                SAbono = Decimal.Parse(tbSAbono.Text)
            End If
            If IsNumeric(tbSPago.Text) Then
                SPago = Decimal.Parse(tbSPago.Text)
            End If
            If IsNumeric(tbSInteres.Text) Then
                SInteres = Decimal.Parse(tbSInteres.Text)
            End If
            If IsNumeric(tbSInteresM.Text) Then
                SInteresM = Decimal.Parse(tbSInteresM.Text)
            End If
            If IsNumeric(tbSGastosC.Text) Then
                SGastosC = Decimal.Parse(tbSGastosC.Text)
            End If
            If IsNumeric(tbSBInteres.Text) Then
                SBInteres = Decimal.Parse(tbSBInteres.Text)
            End If
            If IsNumeric(tbSBInteresM.Text) Then
                SBInteresM = Decimal.Parse(tbSBInteresM.Text)
            End If
            If IsNumeric(tbSBGastosC.Text) Then
                SBGastosC = Decimal.Parse(tbSBGastosC.Text)
            End If
            If IsNumeric(tbSTotal.Text) Then
                STotal = Decimal.Parse(tbSTotal.Text)
            End If

            'Permite procesar un mismo tipo de registrio
            If pColorEnProceso = "" Then
                ' The first row double-clicked fixes the kind that may be summed until the user
                ' agrees to switch.
                pColorEnProceso = dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name
            Else
                ' Yellow rows are already selected. They always pass so they can be deselected,
                ' whatever the kind in process.
                If dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow Then
                Else
                    If dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name <> pColorEnProceso Then
                        ' A row of another kind asks for confirmation, with No as the default
                        ' button. Answering No leaves the selection and every box untouched.
                        If MsgBox("Actualmente se encuentra sumarizando el valor de las celdas [" & pColorEnProceso.Trim & "]. Desea cambiar de tipo de proceso?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "CAMBIAR TIPO DE REGISTRO") = MsgBoxResult.Yes Then
                            ' On Yes the previous selection is undone and the new row's kind
                            ' becomes the kind in process. The local sums are zeroed so the new
                            ' row starts from nothing instead of adding to the old kind's totals.
                            ResetearSeleccion()
                            pColorEnProceso = dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name
                            Cargo = 0
                            Abono = 0
                            Pago = 0
                            Interes = 0
                            InteresM = 0
                            GastosC = 0
                            BonificacionI = 0
                            BonificacionIM = 0
                            GastosC = 0
                            SCredito = 0
                            SAbono = 0
                            SPago = 0
                            SInteres = 0
                            SInteresM = 0
                            SGastosC = 0
                            SBInteres = 0
                            SBInteresM = 0
                            SGastosC = 0
                            STotal = 0
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If
            'Fin permite procesar un mismo tipo de registrio

            If IsNumeric(dgvDetalle(ec_Cargo, e.RowIndex).Value) Then
                Cargo = dgvDetalle(ec_Cargo, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_Abono, e.RowIndex).Value) Then
                Abono = dgvDetalle(ec_Abono, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_Pago, e.RowIndex).Value) Then
                Pago = dgvDetalle(ec_Pago, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_Interes, e.RowIndex).Value) Then
                Interes = dgvDetalle(ec_Interes, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_InteresM, e.RowIndex).Value) Then
                InteresM = dgvDetalle(ec_InteresM, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_GastosC, e.RowIndex).Value) Then
                GastosC = dgvDetalle(ec_GastosC, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_BonificacionI, e.RowIndex).Value) Then
                BonificacionI = dgvDetalle(ec_BonificacionI, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_BonificacionIM, e.RowIndex).Value) Then
                BonificacionIM = dgvDetalle(ec_BonificacionIM, e.RowIndex).Value
            End If
            If IsNumeric(dgvDetalle(ec_BonificacionGC, e.RowIndex).Value) Then
                BonificacionGC = dgvDetalle(ec_BonificacionGC, e.RowIndex).Value
            End If

            ' Orange (charge) row: only the credit sum grows, and the other sums are shown as
            ' zero. For example, a Crédito box of 1,500.00 and a Cargo of 250 give 1,750.00 in
            ' both Crédito and Total.
            If dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Orange Then
                If IsNumeric(tbSCredito.Text) Then
                    SCredito = tbSCredito.Text
                End If

                ' The colour name is stored before the row turns yellow so that deselecting or
                ' ResetearSeleccion can restore it.
                dgvDetalle(ec_ColorO, e.RowIndex).Value = dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name
                dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow

                SCredito = SCredito + Cargo
                SAbono = 0
                SPago = 0
                SInteres = 0
                SInteresM = 0
                SGastosC = 0
                SBInteres = 0
                SBInteresM = 0
                SBGastosC = 0

                STotal = SCredito

            ElseIf dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White Then
                dgvDetalle(ec_ColorO, e.RowIndex).Value = dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name
                dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow

                SCredito = 0
                SAbono = 0
                SPago = SPago + Pago
                SInteres = 0
                SInteresM = 0
                SGastosC = 0
                SBInteres = 0
                SBInteresM = 0
                SBGastosC = 0

                STotal = SPago

            ElseIf dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen Then
                If IsNumeric(tbSAbono.Text) Then
                    SAbono = tbSAbono.Text
                End If
                If IsNumeric(tbSInteres.Text) Then
                    SInteres = tbSInteres.Text
                End If
                If IsNumeric(tbSInteresM.Text) Then
                    SInteresM = tbSInteresM.Text
                End If
                If IsNumeric(tbSGastosC.Text) Then
                    SGastosC = tbSGastosC.Text
                End If
                If IsNumeric(tbSBInteres.Text) Then
                    SBInteres = tbSBInteres.Text
                End If
                If IsNumeric(tbSBInteresM.Text) Then
                    SBInteresM = tbSBInteresM.Text
                End If
                ' The condition tests tbSGastosC, but the value read is tbSBGastosC.
                If IsNumeric(tbSGastosC.Text) Then
                    SBGastosC = tbSBGastosC.Text
                End If

                dgvDetalle(ec_ColorO, e.RowIndex).Value = dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor.Name
                dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow

                SCredito = 0
                SAbono = SAbono + Abono
                SPago = 0
                SInteres = SInteres + Interes
                SInteresM = SInteresM + InteresM
                SGastosC = SGastosC + GastosC

                SBInteres = SBInteres + BonificacionI
                SBInteresM = SBInteresM + BonificacionIM
                SBGastosC = SBGastosC + BonificacionGC

                ' Total grows by (Abono + Interes + GastosC) - (BonificacionI + BonificacionIM +
                ' BonificacionGC). InteresM goes into its own box only. For example, Abono 100,
                ' Interes 20, InteresM 10, GastosC 5 and BonificacionI 3 add 122 to Total.
                STotal = STotal + ((Abono + Interes + GastosC) - (BonificacionI + BonificacionIM + BonificacionGC))
            ElseIf dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Yellow Then
                If dgvDetalle(ec_ColorO, e.RowIndex).Value = "Orange" Then
                    dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Orange
                    dgvDetalle(ec_ColorO, e.RowIndex).Value = ""
                    SCredito = SCredito - Cargo
                    STotal = STotal - Cargo
                ElseIf dgvDetalle(ec_ColorO, e.RowIndex).Value = "White" Then
                    dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                    dgvDetalle(ec_ColorO, e.RowIndex).Value = ""
                    SPago = SPago - Pago
                    STotal = STotal - Pago
                ElseIf dgvDetalle(ec_ColorO, e.RowIndex).Value = "LightGreen" Then
                    dgvDetalle.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                    dgvDetalle(ec_ColorO, e.RowIndex).Value = ""
                    SAbono = SAbono - Abono
                    SInteres = SInteres - Interes
                    SInteresM = SInteresM - InteresM
                    SGastosC = SGastosC - GastosC

                    SBInteres = SBInteres - BonificacionI
                    SBInteresM = SBInteresM - BonificacionIM
                    SBGastosC = SBGastosC - BonificacionGC

                    STotal = STotal - ((Abono + Interes + GastosC) - (BonificacionI + BonificacionIM + BonificacionGC))
                End If
            End If

            ' Format "###,###,###,##0.00##" always shows at least two decimals and at most four,
            ' with thousands groups. For example, 1234.5 shows as "1,234.50" and 2.125 as "2.125".
            tbSCredito.Text = Format(SCredito, "###,###,###,##0.00##")
            tbSAbono.Text = Format(SAbono, "###,###,###,##0.00##")
            tbSPago.Text = Format(SPago, "###,###,###,##0.00##")
            tbSInteres.Text = Format(SInteres, "###,###,###,##0.00##")
            tbSInteresM.Text = Format(SInteresM, "###,###,###,##0.00##")
            tbSGastosC.Text = Format(SGastosC, "###,###,###,##0.00##")

            tbSBInteres.Text = Format(SBInteres, "###,###,###,##0.00##")
            tbSBInteresM.Text = Format(SBInteresM, "###,###,###,##0.00##")
            tbSBGastosC.Text = Format(SBGastosC, "###,###,###,##0.00##")

            tbSTotal.Text = Format(STotal, "###,###,###,##0.00##")
            ' Panel2 stays hidden until the first selection and is hidden again by
            ' ResetearSeleccion.
            MostrarPanel2(True)
        End If
    End Sub

    Private Sub dgvDetalle_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.CellEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    Private Sub dgvDetalle_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetalle.RowEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    Private Sub ucEstadoDeCuenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnImprimir.Enabled = True
    End Sub

    ''' <summary>
    ''' Colours are re-derived from each row's hidden Letra cell after a sort. A row whose ColorO
    ''' cell still holds a saved colour is turned yellow again, so it stays selected and the Panel2
    ''' sums are not touched.
    ''' </summary>
    Private Sub dgvDetalle_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetalle.Sorted
        ColoreaRenglonesGridEstadoDeCuenta()
        For r As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle(ec_ColorO, r).Value <> "" Then
                dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next
    End Sub

    Private Sub HabilitarCampos(ByVal Habilitar As Boolean)
    End Sub

    ''' <summary>
    ''' Blanks the customer and header boxes, empties the grid and zeroes the selection sums.
    ''' </summary>
    Private Sub LimpiarCampos()
        tbCliente.Text = ""
        tbClienteNombre.Text = ""
        tbLimiteDeCredito.Text = Format(0, "###,###,###,##0.00##")
        tbDisponible.Text = Format(0, "###,###,###,##0.00##")
        tbSaldo.Text = Format(0, "###,###,###,##0.00##")
        tbInteres.Text = Format(0, "###,###,###,##0.00##")
        tbInteresM.Text = Format(0, "###,###,###,##0.00##")
        tbGastosC.Text = Format(0, "###,###,###,##0.00##")
        tbAdeudoTotal.Text = Format(0, "###,###,###,##0.00##")
        dgvDetalle.Rows.Clear()

        LimpiarTotales()

    End Sub

    ''' <summary>
    ''' Writes a formatted zero into every Panel2 box. The next double-click parses these boxes as
    ''' its starting sums.
    ''' </summary>
    Private Sub LimpiarTotales()

        tbSCredito.Text = Format(0, "###,###,###,##0.00##")
        tbSAbono.Text = Format(0, "###,###,###,##0.00##")
        tbSPago.Text = Format(0, "###,###,###,##0.00##")
        tbSInteres.Text = Format(0, "###,###,###,##0.00##")
        tbSInteresM.Text = Format(0, "###,###,###,##0.00##")
        tbSGastosC.Text = Format(0, "###,###,###,##0.00##")

        tbSBInteres.Text = Format(0, "###,###,###,##0.00##")
        tbSBInteresM.Text = Format(0, "###,###,###,##0.00##")
        tbSBGastosC.Text = Format(0, "###,###,###,##0.00##")

        tbSTotal.Text = Format(0, "###,###,###,##0.00##")
    End Sub

    ''' <summary>
    ''' Entry point for the host once the properties are set. A customer id of 0 or less loads
    ''' nothing. The wait cursor covers the whole load.
    ''' </summary>
    Public Sub GenerarEstadoDeCuenta()

        Me.Cursor = Cursors.WaitCursor

        If pCliente > 0 Then
            ProcesoCliente()
            HabilitarCampos(True)
            btnImprimir.Enabled = True
        End If

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Sets the customer boxes and button state from the properties, then reads the statement rows
    ''' for pCliente. Each row is added to dgvDetalle and summed into the yellow header boxes, after
    ''' LimpiarCampos has emptied the grid, so each call shows only this customer's statement.
    ''' </summary>
    Public Sub ProcesoCliente()
        LimpiarCampos()

        If pProcesoDirecto Then
            btnCliente.Enabled = False
            tbCliente.ReadOnly = True
            tbCliente.TabStop = False

            ' The integer id is converted to text by implicit conversion.
            tbCliente.Text = pCliente
            tbClienteNombre.Text = pClienteNombre.Trim

            btnProcesar.Enabled = False
        Else
            btnCliente.Enabled = True
            tbCliente.ReadOnly = False
            tbCliente.TabStop = True

            tbCliente.Text = pCliente
            tbClienteNombre.Text = pClienteNombre.Trim

            btnProcesar.Enabled = True
        End If

        Dim pCargo As Decimal = 0
        Dim pAbono As Decimal = 0
        Dim pPago As Decimal = 0
        Dim pInteres As Decimal = 0
        Dim pInteresM As Decimal = 0
        Dim pGastosC As Decimal = 0
        Dim pBonificacionI As Decimal = 0
        Dim pBonificacionIM As Decimal = 0
        Dim pBonificacionGC As Decimal = 0


        Dim ds As DataSet
        Dim Ren As DataRow


        ds = oEDC.DSEstadoDeCuentaPorCliente(pBaseDeDatos, pServidor, pCliente)
        ' An empty "EDC" table leaves the grid empty, the header boxes at zero and the column
        ' formats as they were.
        If ds.Tables("EDC").Rows.Count > 0 Then
            For Each Ren In ds.Tables("EDC").Rows
                ' Dim values(22) declares bounds 0 to 22, one slot more than the 22 columns. Slot
                ' 22 is never filled.
                Dim values(22) As Object
                ' Letra is trimmed because ColoreaRenglonesGridEstadoDeCuenta compares it exactly
                ' against "A", "B" and "C".
                values(ec_Letra) = Ren.Item("Letra").ToString.Trim
                values(ec_IdVentaE) = Ren.Item("IdVentaE")
                values(ec_IdAbonoE) = Ren.Item("IdAbonoE")

                If Not IsDBNull(Ren.Item("Fecha")) Then
                    ' The date is stored as a "yyyy-MM-dd" string, so the column's "d" format does
                    ' not apply to it. Sorting on the column orders the text, and this layout
                    ' makes that order chronological.
                    values(ec_Fecha) = Format(Ren.Item("Fecha"), "yyyy-MM-dd")
                Else
                    values(ec_Fecha) = ""
                End If

                ' A time that is null, or not greater than "00:00:00.000", shows as blank.
                If Not IsDBNull(Ren.Item("Hora")) AndAlso Ren.Item("Hora") > "00:00:00.000" Then
                    values(ec_Hora) = Format(CDate(Ren.Item("Hora")), "HH:mm:ss")
                Else
                    values(ec_Hora) = ""
                End If

                ' Zero amounts and ids become "" so the cell shows blank instead of the column's
                ' NullValue or a 0.00. Saldo (1566) keeps its 0.
                values(ec_Almacen) = IIf(Ren.Item("Almacen") = 0, "", Ren.Item("Almacen"))
                values(ec_Caja) = IIf(Ren.Item("Caja") = 0, "", Ren.Item("Caja"))
                values(ec_Operacion) = IIf(Ren.Item("Operacion") = 0, "", Ren.Item("Operacion"))
                values(ec_Abonos) = IIf(Ren.Item("Abonos") = 0, "", Ren.Item("Abonos"))
                values(ec_Cargo) = IIf(Ren.Item("Cargo") = 0, "", Ren.Item("Cargo"))
                values(ec_Abono) = IIf(Ren.Item("Abono") = 0, "", Ren.Item("Abono"))
                values(ec_Pago) = IIf(Ren.Item("Pago") = 0, "", Ren.Item("Pago"))
                values(ec_Interes) = IIf(Ren.Item("Interes") = 0, "", Ren.Item("Interes"))
                values(ec_InteresM) = IIf(Ren.Item("InteresM") = 0, "", Ren.Item("InteresM"))
                values(ec_GastosC) = IIf(Ren.Item("GastosC") = 0, "", Ren.Item("GastosC"))
                values(ec_BonificacionI) = IIf(Ren.Item("BonificacionI") = 0, "", Ren.Item("BonificacionI"))
                values(ec_BonificacionIM) = IIf(Ren.Item("BonificacionIM") = 0, "", Ren.Item("BonificacionIM"))
                values(ec_BonificacionGC) = IIf(Ren.Item("BonificacionGC") = 0, "", Ren.Item("BonificacionGC"))
                values(ec_Saldo) = IIf(Ren.Item("Saldo") = 0, 0, Ren.Item("Saldo"))
                values(ec_Usuario) = Ren.Item("Usuario")
                ' ColorO starts empty and Articulos starts without a caption.
                ' ColoreaRenglonesGridEstadoDeCuenta sets the caption later on orange rows.
                values(ec_ColorO) = ""
                values(ec_Articulos) = ""

                ' Totals are accumulated from the raw DataRow values before any blanking, so zero
                ' amounts add 0 here.
                pCargo = pCargo + Ren.Item("Cargo")
                pAbono = pAbono + Ren.Item("Abono")
                pPago = pPago + Ren.Item("Pago")
                pInteres = pInteres + Ren.Item("Interes")
                pInteresM = pInteresM + Ren.Item("InteresM")
                pGastosC = pGastosC + Ren.Item("GastosC")

                pBonificacionI = pBonificacionI + Ren.Item("BonificacionI")
                pBonificacionIM = pBonificacionIM + Ren.Item("BonificacionIM")
                pBonificacionGC = pBonificacionGC + Ren.Item("BonificacionGC")

                dgvDetalle.Rows.Add(values)
            Next


            ' The Saldo box shows the sum of charges only. Payments and instalments are accounted
            ' for in AdeudoTotal.
            tbSaldo.Text = Format(pCargo, "###,###,###,##0.00##")
            tbInteres.Text = Format(pInteres, "###,###,###,##0.00##")
            tbInteresM.Text = Format(pInteresM, "###,###,###,##0.00##")
            tbGastosC.Text = Format(pGastosC, "###,###,###,##0.00##")
            ' AdeudoTotal = Cargo + Interes + InteresM + GastosC - all three discounts - Pago.
            ' Abono is not part of it. For example, Cargo 1000, Interes 50, InteresM 10, GastosC
            ' 5, discounts 15 and Pago 300 give 750.00.
            tbAdeudoTotal.Text = Format((pCargo + (pInteres + pInteresM + pGastosC)) - (pBonificacionI + pBonificacionIM + pBonificacionGC) - pPago, "###,###,###,##0.00##")

            ' Replaces the designer's "N2" on these columns with the four-decimal pattern used in
            ' the text boxes. It only affects cells holding numbers, not the "" blanks.
            dgvDetalle.Columns(ec_Cargo).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_Abono).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_Pago).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_Interes).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_InteresM).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_GastosC).DefaultCellStyle.Format = "###,###,###,##0.00##"

            dgvDetalle.Columns(ec_BonificacionI).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_BonificacionIM).DefaultCellStyle.Format = "###,###,###,##0.00##"
            dgvDetalle.Columns(ec_BonificacionGC).DefaultCellStyle.Format = "###,###,###,##0.00##"

            dgvDetalle.Columns(ec_Saldo).DefaultCellStyle.Format = "###,###,###,##0.00##"

            dgvDetalle.Columns(ec_Cargo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_Abono).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_Pago).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_Interes).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_InteresM).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_GastosC).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvDetalle.Columns(ec_BonificacionI).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_BonificacionIM).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvDetalle.Columns(ec_BonificacionGC).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvDetalle.Columns(ec_Saldo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Letra and ColorO carry state used by the colouring and selection code, so they stay
            ' in the grid but hidden.
            dgvDetalle.Columns(ec_Letra).Visible = False
            dgvDetalle.Columns(ec_ColorO).Visible = False

            ' Colouring must come after all rows are added, because it reads each row's Letra.
            ' AutoResizeColumns then fits the widths to the captions it adds.
            ColoreaRenglonesGridEstadoDeCuenta()
            dgvDetalle.AutoResizeColumns()
        End If
    End Sub
    ''' <summary>
    ''' The row colour marks the row kind: "A" orange with an Articulos caption, "B" white, "C"
    ''' light green. Rows with any other letter keep the grid default. The double-click handler sums
    ''' only these three colours.
    ''' </summary>
    Private Sub ColoreaRenglonesGridEstadoDeCuenta()
        For r As Integer = 0 To dgvDetalle.Rows.Count - 1
            If dgvDetalle(ec_Letra, r).Value = "A" Then
                dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.Orange
                dgvDetalle(ec_Articulos, r).Value = "Articulos"
            ElseIf dgvDetalle(ec_Letra, r).Value = "B" Then
                dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.White
            ElseIf dgvDetalle(ec_Letra, r).Value = "C" Then
                dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.LightGreen
            End If
        Next
    End Sub
    Private Sub ResetearSeleccion()
        For r As Integer = 0 To dgvDetalle.Rows.Count - 1
            ' Only yellow rows with a colour name saved in ColorO are restored, and ColorO is
            ' cleared so the row counts as unselected again.
            If dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.Yellow Then
                If dgvDetalle(ec_ColorO, r).Value = "Orange" Then
                    dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.Orange
                    dgvDetalle(ec_ColorO, r).Value = ""
                ElseIf dgvDetalle(ec_ColorO, r).Value = "White" Then
                    dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.White
                    dgvDetalle(ec_ColorO, r).Value = ""
                ElseIf dgvDetalle(ec_ColorO, r).Value = "LightGreen" Then
                    dgvDetalle.Rows(r).DefaultCellStyle.BackColor = Color.LightGreen
                    dgvDetalle(ec_ColorO, r).Value = ""
                End If
            End If
        Next
        LimpiarTotales()
        MostrarPanel2(False)
    End Sub
    ''' <summary>
    ''' Panel2 is hidden and disabled together, so its boxes and the reset button are unreachable
    ''' while nothing is selected.
    ''' </summary>
    Private Sub MostrarPanel2(ByVal Mostrar As Boolean)
        Panel2.Visible = Mostrar
        Panel2.Enabled = Mostrar
    End Sub

    ''' <summary>
    ''' Shows the sale with its products in frmVenta, as ucEstadoDeCuentaO does.
    ''' </summary>
    Private Sub MostrarVenta(ByVal IdVentaE As Integer)
        Dim nVenta As New frmVenta
        Dim uscVenta As ucVenta = nVenta.UcVenta1
        uscVenta.Servidor = pServidor
        uscVenta.BaseDeDatos = pBaseDeDatos
        uscVenta.IdVentaE = IdVentaE
        uscVenta.ShowInformation = True

        nVenta.ShowDialog()
        nVenta.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads the statement for the customer typed in tbCliente (or the current pCliente) through
    ''' ProcesoCliente, in place of the rows already in the grid.
    ''' </summary>
    Private Sub btnProcesar_Click(sender As Object, e As EventArgs) Handles btnProcesar.Click
        If IsNumeric(tbCliente.Text) Then pCliente = tbCliente.Text
        ProcesoCliente()
    End Sub

    ''' <summary>
    ''' Prints the statement of the customer shown: its rows (the "EDC" table the grid is filled
    ''' from) on rptEstadoDeCuenta.rpt, in a report viewer window, as the other report classes do.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Dim RPTPth As String = IO.Path.Combine(Application.StartupPath, "rptEstadoDeCuenta.rpt")
        If Not IO.File.Exists(RPTPth) Then
            MsgBox("No se encuentra el archivo " & RPTPth & " necesario para generar el reporte.", MsgBoxStyle.Critical, "ARCHIVO NO ENCONTRADO")
            Exit Sub
        End If
        Dim Reporte As New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Reporte.Load(RPTPth)
        Reporte.SetDataSource(oEDC.DSEstadoDeCuentaPorCliente(pBaseDeDatos, pServidor, pCliente).Tables("EDC"))
        Using Visor As New Form With {.Name = "frmRptEstadoDeCuenta", .Text = "Estado de cuenta " & tbClienteNombre.Text.Trim, .Width = 900, .Height = 600,
                                      .StartPosition = FormStartPosition.CenterScreen}
            Visor.Controls.Add(New CrystalDecisions.Windows.Forms.CrystalReportViewer With {.Dock = DockStyle.Fill, .Name = "CrystalReportViewer1", .ReportSource = Reporte})
            Visor.ShowDialog()
        End Using
    End Sub
End Class

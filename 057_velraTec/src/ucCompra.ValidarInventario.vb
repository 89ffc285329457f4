' Imports a purchase's product lines from an Excel workbook into a DataSet, checking each line
' against catalog data first. ValidarInventario asks the user for a file and opens it through
' Excel interop. It then resolves the warehouse, nave, zone and shelf named in cells C1, C3, C4
' and C5 to IDs, in that order, because each lookup is scoped by the IDs found before it. Product
' rows are read from row 7 down until column A is empty, checked against the MAR, DEP, FAM, PRE
' and UdeMSAT tables of pDGyCP, and added to the Articulos and Impuestos tables of dsArticulos.
' Every error is collected into one message that makes the call return False. EscaparValorFiltro
' quotes text for the DataTable.Select filters.
Imports System.Data.OleDb
Imports System.IO
Imports System.Resources
Imports clsAVI7N.clsMantProveedores
Imports clsAVI7N.clsProveedores
Imports clsAVI7N.clsMantAlmacenes
Imports clsAVI7N.clsAlmacenes
Imports clsAVI7N.clsAnaqueles
Imports clsAVI7N.clsMantAnaqueles
Imports clsAVI7N.clsPresentaciones
Imports clsAVI7N.clsUnidadesDeMedida
Imports clsAVI7N.clsDepartamentos
Imports clsAVI7N.clsFamilias

Partial Public Class ucCompra
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The four ByRef integers receive the resolved location IDs, and dsArticulos receives the
    ''' accepted rows. The result is False when the dialog is cancelled, when any location lookup
    ''' fails, or when any row error or duplicate code was collected. Nothing here clears
    ''' dsArticulos, so rows already in it stay there and take part in the duplicate checks at the
    ''' end.
    ''' </summary>
    Friend Function ValidarInventario(ByRef ALM As Integer, ByRef NAV As Integer, ByRef ZNA As Integer, ByRef ANA As Integer, ByRef dsArticulos As DataSet) As Boolean
        Dim lRetVal As Boolean = True
        ' Number of product rows found by the counting pass; it becomes the maximum of the second
        ' progress bar.
        Dim nLineasDeExcel As Integer = 0

        Dim objMantMarcas As New clsAVI7N.clsMantMarcas
        Dim objMantDeptos As New clsAVI7N.clsMantDepartamentos
        Dim objMantFams As New clsAVI7N.clsMantFamilias
        Dim objMantPresent As New clsAVI7N.clsMantPresentaciones
        Dim objMantUDM As New clsAVI7N.clsMantUnidadesDeMedida

        Dim dr As OleDbDataReader = Nothing
        ' Accumulates every row error and duplicate report with &=, so a single error list is
        ' shown at the end instead of one box per problem.
        Dim strMsg As Object = ""

        'Abrir hoja de calculo para leer datos del producto.
        Dim ofdArchOrigenCosteo As New OpenFileDialog

        Dim lstrArchOrigenCosteo As String = ""

        ofdArchOrigenCosteo.CheckFileExists = True
        ofdArchOrigenCosteo.CheckPathExists = True
        ' Starts browsing in the Documents folder under the user's profile folder.
        ofdArchOrigenCosteo.InitialDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Documents")
        ofdArchOrigenCosteo.Multiselect = False
        ofdArchOrigenCosteo.DefaultExt = "xlsm"
        ofdArchOrigenCosteo.FileName = ""
        ofdArchOrigenCosteo.Filter = "Archivos XLSX (*.xlsx)|*.xlsx|Archivos XLSM (*.xlsm)|*.xlsm|Todos los archivos (*.*)|*.*"
        ofdArchOrigenCosteo.Title = "Seleccionar archivo XLSM a importar."

        ' The dialog only closes with OK when the file and path exist (CheckFileExists and
        ' CheckPathExists), so the name read here points to a real file.
        If ofdArchOrigenCosteo.ShowDialog() = DialogResult.OK Then
            Try
                lstrArchOrigenCosteo = ofdArchOrigenCosteo.FileName
            Catch ex As System.Exception
                System.Windows.Forms.MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        Else
            ' Cancelling leaves the file name empty, so the whole import block below is skipped
            ' and False is returned.
            lRetVal = False
        End If

        'si se escogio un archivo, continua con el procesamiento.
        If lstrArchOrigenCosteo.Trim() > "" Then
            Dim lblnContinuar As Boolean = True

            ' The wait cursor plus DoEvents lets the cursor repaint before Excel starts and blocks
            ' the UI thread.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            'PASO A: PASAR EXCEL AL DATASET
            Dim objApp_EXCEL As Microsoft.Office.Interop.Excel.Application
            Dim objLibro As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim objHojaCosteoOrigen As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            Dim rngCelda As Microsoft.Office.Interop.Excel.Range = Nothing
            ' Excel is created before the Try, so the Finally block can always call Quit on it,
            ' even when opening the workbook fails.
            objApp_EXCEL = New Microsoft.Office.Interop.Excel.Application
            Try

            Try
                ' Failing to open the file and missing the LAYOUT sheet both land in the same
                ' Catch, so both show the same message.
                objLibro = objApp_EXCEL.Workbooks.Open(lstrArchOrigenCosteo)
                objHojaCosteoOrigen = objLibro.Worksheets("LAYOUT")
            Catch ex As Exception
                MessageBox.Show("No se encontró la hoja [LAYOUT] en el libro abierto. Verifique.")
                ' Clearing this flag skips all reading and validation; control goes straight to
                ' the Finally cleanup.
                lblnContinuar = False
            End Try

            Me.Cursor = Cursors.Default
            Application.DoEvents()

            ' The three grids are emptied before any data is read, so earlier contents disappear
            ' even if this import stops early.
            dgvProductos.DataSource = Nothing
            dgvProductos.Rows.Clear()
            WithholdingTaxGrid.DataSource = Nothing
            WithholdingTaxGrid.Rows.Clear()
            TransferredTaxGrid.DataSource = Nothing
            TransferredTaxGrid.Rows.Clear()

            If lblnContinuar Then
                Dim decSOFIMPORTID As Decimal = 0
                Dim lblFinHoja As Boolean = False

                ' Cells(row, column) is one-based, so (1, 3) is cell C1, which holds the warehouse
                ' name.
                rngCelda = objHojaCosteoOrigen.Cells(1, 3)
                If IsNothing(rngCelda.Value()) Then
                    ALM = 0
                    MsgBox("No se ha encontrado el almacen especificado. Verifique.", MsgBoxStyle.Critical, "ALMACEN DE INVENTARIO")
                    lRetVal = False
                Else
                    Dim objMantAlms As New clsAVI7N.clsMantAlmacenes
                    ' The name is trimmed before the lookup, so stray spaces in the sheet do not
                    ' prevent a match.
                    dr = objMantAlms.ConsultaDatosAlmacenNombre(pBaseDeDatos, pServidor, rngCelda.Value().ToString().Trim())

                    ' A missing reader and a reader with no rows are both reported as warehouse
                    ' not found; only the first returned row is used.
                    If IsNothing(dr) Then
                        MsgBox("No se ha encontrado el almacen especificado. Verifique.", MsgBoxStyle.Critical, "ALMACEN DE INVENTARIO")
                        lRetVal = False
                    Else
                        If dr.HasRows Then
                            dr.Read()
                            ALM = dr.Item("Almacen")
                        Else
                            MsgBox("No se ha encontrado el ALMACEN especificado. Verifique.", MsgBoxStyle.Critical, "ALMACEN DE INVENTARIO")
                            lRetVal = False
                        End If
                        ' The reader is closed before dr is reused for the nave lookup.
                        dr.Close()
                    End If
                End If

                ' Each later lookup runs only if the earlier ones succeeded, because it needs ALM
                ' (and then NAV and ZNA) as its scope.
                If lRetVal Then
                    rngCelda = objHojaCosteoOrigen.Cells(3, 3)
                    If IsNothing(rngCelda.Value()) Then
                        NAV = 0
                        MsgBox("No se ha encontrado la NAVE especificada. Verifique.", MsgBoxStyle.Critical, "NAVE DE INVENTARIO")
                        lRetVal = False
                    Else
                        Dim objMantAnaqs As New clsAVI7N.clsMantAnaqueles
                        ' Nave lookup by description within warehouse ALM, read from cell C3.
                        dr = objMantAnaqs.ConsultaDatosNaveDescripcion(pBaseDeDatos, pServidor, ALM, rngCelda.Value().ToString().Trim())

                        If IsNothing(dr) Then
                            MsgBox("No se ha encontrado la NAVE especificada. Verifique.", MsgBoxStyle.Critical, "NAVE DE INVENTARIO")
                            lRetVal = False
                        Else
                            If dr.HasRows Then
                                dr.Read()
                                NAV = dr.Item("IdNave")
                            Else
                                MsgBox("No se ha encontrado la NAVE especificada. Verifique.", MsgBoxStyle.Critical, "NAVE DE INVENTARIO")
                                lRetVal = False
                            End If
                            dr.Close()
                        End If
                    End If
                End If

                If lRetVal Then
                    rngCelda = objHojaCosteoOrigen.Cells(4, 3)
                    If IsNothing(rngCelda.Value()) Then
                        ZNA = 0
                        MsgBox("No se ha encontrado la ZONA especificada. Verifique.", MsgBoxStyle.Critical, "ZONA DE INVENTARIO")
                        lRetVal = False
                    Else
                        Dim objMantAnaqs As New clsAVI7N.clsMantAnaqueles
                        ' Zone lookup by description within warehouse ALM and nave NAV, read from
                        ' cell C4.
                        dr = objMantAnaqs.ConsultaDatosZonaDescripcion(pBaseDeDatos, pServidor, ALM, NAV, rngCelda.Value().ToString().Trim())

                        If IsNothing(dr) Then
                            MsgBox("No se ha encontrado la ZONA especificada. Verifique.", MsgBoxStyle.Critical, "ZONA DE INVENTARIO")
                            lRetVal = False
                        Else
                            If dr.HasRows Then
                                dr.Read()
                                ZNA = dr.Item("IdZona")
                            Else
                                MsgBox("No se ha encontrado la ZONA especificada. Verifique.", MsgBoxStyle.Critical, "ZONA DE INVENTARIO")
                                lRetVal = False
                            End If
                            dr.Close()
                        End If
                    End If
                End If

                If lRetVal Then
                    rngCelda = objHojaCosteoOrigen.Cells(5, 3)
                    If IsNothing(rngCelda.Value()) Then
                        ANA = 0
                        MsgBox("No se ha encontrado el ANAQUEL especificadO. Verifique.", MsgBoxStyle.Critical, "ANAQUEL DE INVENTARIO")
                        lRetVal = False
                    Else
                        Dim objMantAnaqs As New clsAVI7N.clsMantAnaqueles
                        ' Shelf lookup by description within ALM, NAV and ZNA, read from cell C5.
                        dr = objMantAnaqs.ConsultaDatosAnaquelDescripcion(pBaseDeDatos, pServidor, ALM, NAV, ZNA, rngCelda.Value.ToString().Trim())

                        If IsNothing(dr) Then
                            MsgBox("No se ha encontrado el ANAQUEL especificada. Verifique.", MsgBoxStyle.Critical, "ANAQUEL DE INVENTARIO")
                            lRetVal = False
                        Else
                            If dr.HasRows Then
                                dr.Read()
                                ANA = dr.Item("IdAnaquel")
                            Else
                                MsgBox("No se ha encontrado el ANAQUEL especificada. Verifique.", MsgBoxStyle.Critical, "ANAQUEL DE INVENTARIO")
                                lRetVal = False
                            End If
                            dr.Close()
                        End If
                    End If
                End If

                ' Product rows are processed only when all four locations were resolved.
                If lRetVal Then
                    Dim lintCntLins As Integer

                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    ' First pass: a progress form with a fixed maximum of 4995 tracks the counting
                    ' of data rows.
                    Dim PBar As New frmProgressBar
                    With PBar
                        .Text = "CONTABILIZANDO LINEAS EXCEL"
                        .ValorMinimo = 0
                        .ValorMaximo = 4995
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With

                    lblFinHoja = False

                    ' Counts consecutive non-empty cells in column A from row 7; the first blank
                    ' cell ends the data. At most 4989 rows (7 to 4995) are ever read.
                    For lintCntLins = 7 To 4995
                        rngCelda = objHojaCosteoOrigen.Cells(lintCntLins, 1)

                        If IsNothing(rngCelda.Value()) Then
                            lblFinHoja = True
                            Exit For
                        Else
                            nLineasDeExcel = nLineasDeExcel + 1

                            PBar.Valor = nLineasDeExcel
                            PBar.Refresh()
                        End If
                    Next

                    PBar.Dispose()
                    ' Reset so the second pass can detect the end of data on its own.
                    lblFinHoja = False

                    ' Second pass: a new progress form sized to the counted rows, so its value
                    ' (row minus 6) runs from 1 up to nLineasDeExcel.
                    PBar = New frmProgressBar
                    With PBar
                        .Text = "PROCESANDO LINEAS EXCEL"
                        .ValorMinimo = 0
                        .ValorMaximo = nLineasDeExcel
                        .Valor = 0
                        .TopMost = True
                        .StartPosition = FormStartPosition.CenterParent
                        .Show()
                    End With
                    ' The product grid is hidden while rows are processed.
                    dgvProductos.Visible = False
                    For lintCntLins = 7 To 4995
                        ' Declared inside the row loop, so each row starts with a fresh array, and
                        ' no value can carry over from the previous row.
                        Dim vlstrSgtFila(gp_Columnas - 1) As Object

                        Dim lMats(,) As Object = Nothing

                        ' Tax entries for the current row; it is Nothing until column 18 or 19
                        ' holds a value.
                        Dim lImpT(,) As Object = Nothing
                        Dim ldecTraslados As Decimal = 0

                        Dim lintCntColmn As Integer

                        ' Columns 1 through gp_Borrar are read one cell at a time. Column A is
                        ' checked first, so a blank in column A stops the row before anything else
                        ' is stored.
                        For lintCntColmn = 1 To gp_Borrar
                            rngCelda = objHojaCosteoOrigen.Cells(lintCntLins, lintCntColmn)

                            If lintCntColmn = 1 Then
                                If IsNothing(rngCelda.Value()) Then
                                    lblFinHoja = True
                                    ' Leaves only the column loop; the check after that loop also
                                    ' ends the row loop.
                                    Exit For
                                End If
                            End If

                            ' This runs for every column, so after the column loop slot 1 holds
                            ' the sheet row minus 6. For example, row 7 gives 1, replacing
                            ' whatever column 1 wrote. That number is used as the record number in
                            ' messages and in both tables.
                            vlstrSgtFila(1) = lintCntLins - 6

                            Select Case lintCntColmn
                                Case 1
                                    vlstrSgtFila(1) = rngCelda.Value()
                                Case 2
                                    vlstrSgtFila(2) = rngCelda.Value()
                                    ' Adds up every numeric quantity into decSOFIMPORTID.
                                    If IsNumeric(rngCelda.Value()) Then decSOFIMPORTID += rngCelda.Value()
                                Case 3
                                    '* Código de producto
                                    vlstrSgtFila(3) = rngCelda.Value()
                                Case 4
                                    vlstrSgtFila(4) = rngCelda.Value()
                                Case 5
                                    vlstrSgtFila(5) = rngCelda.Value()
                                Case 6
                                    vlstrSgtFila(6) = rngCelda.Value()
                                Case 7
                                    vlstrSgtFila(7) = rngCelda.Value()
                                Case 8
                                    vlstrSgtFila(8) = rngCelda.Value()
                                Case 9
                                    vlstrSgtFila(9) = rngCelda.Value()
                                Case 10
                                    ' From column 10 on, cells go into the gp_ slots. Column 10 is
                                    ' validated below as the family, column 11 as the
                                    ' presentation, column 12 as the content and column 13 as the
                                    ' unit of measure.
                                    vlstrSgtFila(gp_PrecioMN) = rngCelda.Value()
                                Case 11
                                    vlstrSgtFila(gp_Descuento) = rngCelda.Value()
                                Case 12
                                    vlstrSgtFila(gp_ImpuestoR) = rngCelda.Value()
                                Case 13
                                    vlstrSgtFila(gp_ImpuestoRMN) = rngCelda.Value()
                                Case 14
                                    ' Columns 14 to 17 fall back to 0 when the cell is not
                                    ' numeric, so these slots are never Nothing after the column
                                    ' loop.
                                    If IsNumeric(rngCelda.Value()) Then
                                        vlstrSgtFila(gp_ImpuestoT) = rngCelda.Value()
                                    Else
                                        vlstrSgtFila(gp_ImpuestoT) = 0
                                    End If
                                Case 15
                                    If IsNumeric(rngCelda.Value()) Then
                                        vlstrSgtFila(gp_ImpuestoTMN) = rngCelda.Value()
                                    Else
                                        vlstrSgtFila(gp_ImpuestoTMN) = 0
                                    End If
                                Case 16
                                    If IsNumeric(rngCelda.Value()) Then
                                        vlstrSgtFila(16) = rngCelda.Value()
                                    Else
                                        vlstrSgtFila(16) = 0
                                    End If
                                Case 17
                                    If IsNumeric(rngCelda.Value()) Then
                                        vlstrSgtFila(gp_TotalMN) = rngCelda.Value()
                                    Else
                                        vlstrSgtFila(gp_TotalMN) = 0
                                    End If
                                Case 18
                                    ' An IVA rate in column 18 adds one entry to lImpT. A blank
                                    ' cell adds no entry, while a 0 rate still adds one with a 0
                                    ' amount.
                                    If Not IsNothing(rngCelda.Value()) Then
                                        If IsNothing(lImpT) Then
                                            ' ReDim Preserve can only grow the last dimension.
                                            ' That is why each entry is a column of lImpT, with
                                            ' its eight fields in the first dimension.
                                            ReDim lImpT(7, 0)
                                        Else
                                            ReDim Preserve lImpT(7, UBound(lImpT, 2) + 1)
                                        End If
                                        lImpT(0, UBound(lImpT, 2)) = lintCntLins - 6
                                        ' The base amount is cost times quantity (slots 7 and 2).
                                        ' It is stored only when both are numeric.
                                        If IsNumeric(vlstrSgtFila(2)) And IsNumeric(vlstrSgtFila(7)) Then
                                            lImpT(1, UBound(lImpT, 2)) = vlstrSgtFila(7) * vlstrSgtFila(2)
                                        End If
                                        lImpT(2, UBound(lImpT, 2)) = "002"
                                        lImpT(3, UBound(lImpT, 2)) = "Tasa"
                                        lImpT(4, UBound(lImpT, 2)) = rngCelda.Value()
                                        If IsNumeric(lImpT(1, UBound(lImpT, 2))) Then
                                            If rngCelda.Value() > 0 Then
                                                ' The rate is treated as already included in the
                                                ' base, and only the included tax is kept. For
                                                ' example, quantity 2 at cost 58 gives a base of
                                                ' 116; at rate 16, 116 - 116 / 1.16 = 16.
                                                lImpT(5, UBound(lImpT, 2)) = lImpT(1, UBound(lImpT, 2)) - (lImpT(1, UBound(lImpT, 2)) / (1 + (lImpT(4, UBound(lImpT, 2)) / 100)))
                                                ' Running total of taxes for this row.
                                                ldecTraslados += lImpT(5, UBound(lImpT, 2))
                                            Else
                                                lImpT(5, UBound(lImpT, 2)) = 0
                                            End If
                                        End If
                                        lImpT(6, UBound(lImpT, 2)) = "IVA"
                                        ' Rates 0, 8 and 16 map to the codes 1, 4 and 2 in slot 7.
                                        ' Any other rate leaves that slot empty.
                                        Select Case rngCelda.Value()
                                            Case 0
                                                lImpT(7, UBound(lImpT, 2)) = 1
                                            Case 8
                                                lImpT(7, UBound(lImpT, 2)) = 4
                                            Case 16
                                                lImpT(7, UBound(lImpT, 2)) = 2
                                            Case Else

                                        End Select
                                    End If
                                Case 19
                                    ' The IEPS rate in column 19 follows the same steps as the IVA
                                    ' entry above, with code "003" and name "IEPS".
                                    If Not IsNothing(rngCelda.Value()) Then
                                        If IsNothing(lImpT) Then
                                            ReDim lImpT(7, 0)
                                        Else
                                            ReDim Preserve lImpT(7, UBound(lImpT, 2) + 1)
                                        End If
                                        lImpT(0, UBound(lImpT, 2)) = lintCntLins - 6
                                        If IsNumeric(vlstrSgtFila(2)) And IsNumeric(vlstrSgtFila(7)) Then
                                            lImpT(1, UBound(lImpT, 2)) = vlstrSgtFila(7) * vlstrSgtFila(2)
                                        End If
                                        lImpT(2, UBound(lImpT, 2)) = "003"
                                        lImpT(3, UBound(lImpT, 2)) = "Tasa"
                                        lImpT(4, UBound(lImpT, 2)) = rngCelda.Value()
                                        If IsNumeric(lImpT(1, UBound(lImpT, 2))) Then
                                            If rngCelda.Value() > 0 Then
                                                lImpT(5, UBound(lImpT, 2)) = lImpT(1, UBound(lImpT, 2)) - (lImpT(1, UBound(lImpT, 2)) / (1 + (lImpT(4, UBound(lImpT, 2)) / 100)))
                                                ldecTraslados += lImpT(5, UBound(lImpT, 2))
                                            Else
                                                lImpT(5, UBound(lImpT, 2)) = 0
                                            End If
                                        End If
                                        lImpT(6, UBound(lImpT, 2)) = "IEPS"
                                        ' Each listed rate stores its own code in slot 7. A rate
                                        ' not listed leaves slot 7 empty.
                                        Select Case rngCelda.Value()
                                            Case 0
                                                lImpT(7, UBound(lImpT, 2)) = gp_TotalMN
                                            Case 3
                                                lImpT(7, UBound(lImpT, 2)) = 16
                                            Case 6
                                                lImpT(7, UBound(lImpT, 2)) = gp_ImpuestoTMN
                                            Case 7
                                                lImpT(7, UBound(lImpT, 2)) = gp_ImpuestoT
                                            Case 8
                                                lImpT(7, UBound(lImpT, 2)) = gp_ImpuestoRMN
                                            Case 9
                                                lImpT(7, UBound(lImpT, 2)) = gp_ImpuestoR
                                            Case 25
                                                lImpT(7, UBound(lImpT, 2)) = gp_Descuento
                                            Case 26.5
                                                lImpT(7, UBound(lImpT, 2)) = 5
                                            Case 30
                                                lImpT(7, UBound(lImpT, 2)) = 6
                                            Case 30.4
                                                lImpT(7, UBound(lImpT, 2)) = gp_PrecioMN
                                            Case 50
                                                lImpT(7, UBound(lImpT, 2)) = 8
                                            Case 53
                                                lImpT(7, UBound(lImpT, 2)) = 7
                                            Case 160
                                                lImpT(7, UBound(lImpT, 2)) = 9
                                        End Select

                                    End If
                            End Select
                        Next lintCntColmn

                        ' A blank column A ends the whole import; later rows in the sheet are
                        ' never read.
                        If lblFinHoja Then
                            Exit For
                        Else
                            'VALIDANDO DATOS LEIDOS
                            Dim lstrMsgError As String
                            Dim lvstrUdeM As String

                            ' Prefix for this row's errors, built from the record number placed in
                            ' slot 1.
                            lstrMsgError = "Registro [" & vlstrSgtFila(1) & "]. "
                            'Validar no vacios
                            lvstrUdeM = ""
                            vlstrSgtFila(0) = 0

                            ' OrElse skips the zero comparison when the quantity is not numeric,
                            ' so text quantities are reported without a conversion error.
                            If Not IsNumeric(vlstrSgtFila(2)) OrElse vlstrSgtFila(2) = 0 Then
                                lvstrUdeM &= "No tiene asignada una cantidad de producto." & vbNewLine
                            End If

                            ' Convert.ToString turns an empty cell (Nothing) into an empty string,
                            ' so blank cells are reported as missing instead of throwing.
                            If Convert.ToString(vlstrSgtFila(3)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignado un código de producto." & vbNewLine
                            End If

                            If Convert.ToString(vlstrSgtFila(6)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignada una descripcion de producto." & vbNewLine
                            End If

                            If Convert.ToString(vlstrSgtFila(7)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignado un costo de producto." & vbNewLine
                            Else
                                ' Only a numeric zero cost is rejected here; a non-numeric cost
                                ' passes this check.
                                If IsNumeric(vlstrSgtFila(7)) Then
                                    If vlstrSgtFila(7) = 0 Then
                                        lvstrUdeM &= "El costo del producto no puede ser 0." & vbNewLine
                                    End If
                                End If
                            End If

                            'MARCA
                            If Convert.ToString(vlstrSgtFila(8)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignada una marca del producto." & vbNewLine
                            Else
                                ' A numeric brand must already exist as a Marca key. A text brand
                                ' is looked up by Descripcion and replaced by its Marca key, so
                                ' the stored slot always holds a key when no error is raised.
                                If IsNumeric(vlstrSgtFila(8)) Then
                                    If pDGyCP.Tables("MAR").Select("Marca = '" & EscaparValorFiltro(vlstrSgtFila(8)) & "'").Length = 0 Then
                                        lvstrUdeM &= "No se encontró la marca [" & vlstrSgtFila(8) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                Else
                                    Dim vDRs99 As DataRow() = pDGyCP.Tables("MAR").Select("Descripcion = '" & EscaparValorFiltro(vlstrSgtFila(8)) & "'")

                                    If vDRs99.Length > 0 Then
                                        vlstrSgtFila(8) = vDRs99(0)("Marca")
                                    Else
                                        lvstrUdeM &= "No se encontró la marca [" & vlstrSgtFila(8) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                End If
                            End If

                            'DEPARTAMENTO
                            Dim lstrDepto As String

                            ' Keeps the department as the sheet wrote it, so family messages still
                            ' show that text after slot 9 is replaced by its key.
                            lstrDepto = Convert.ToString(vlstrSgtFila(9)).Trim()

                            If Convert.ToString(vlstrSgtFila(9)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignado un departamento para el producto." & vbNewLine
                            Else
                                If IsNumeric(vlstrSgtFila(9)) Then
                                    ' The department key is compared without quotes because
                                    ' IsNumeric has already been checked.
                                    If pDGyCP.Tables("DEP").Select("Departamento = " & vlstrSgtFila(9)).Length = 0 Then
                                        lvstrUdeM &= "No se encontró el departamento [" & vlstrSgtFila(9) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                Else
                                    Dim vDRs100 As DataRow() = pDGyCP.Tables("DEP").Select("Descripcion = '" & EscaparValorFiltro(vlstrSgtFila(9)) & "'")

                                    If vDRs100.Length > 0 Then
                                        vlstrSgtFila(9) = vDRs100(0)("Departamento")
                                    Else
                                        lvstrUdeM &= "No se encontró el departamento [" & vlstrSgtFila(9) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                End If
                            End If

                            If Convert.ToString(vlstrSgtFila(gp_PrecioMN)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignada una familia para el producto." & vbNewLine
                            Else
                                If IsNumeric(vlstrSgtFila(gp_PrecioMN)) Then
                                    ' A family is resolved only within a department. So it needs
                                    ' slot 9 to be numeric, either from the sheet or from the
                                    ' replacement above; if the department failed, the family is
                                    ' reported as well.
                                    If IsNumeric(vlstrSgtFila(9)) Then
                                        Dim lDRs As DataRow() = pDGyCP.Tables("FAM").Select("Departamento = " & vlstrSgtFila(9) & " and Familia = " & vlstrSgtFila(gp_PrecioMN))

                                        If lDRs.Length = 0 Then
                                            lvstrUdeM &= "No se encontró la familia [" & vlstrSgtFila(gp_PrecioMN) & "] dentro del departamento [" & lstrDepto & "] del producto en la base de datos." & vbNewLine
                                        Else
                                            vlstrSgtFila(gp_PrecioMN) = lDRs(0)("Familia")
                                        End If
                                    Else
                                        lvstrUdeM &= "No se encontró la familia [" & vlstrSgtFila(gp_PrecioMN) & "] dentro del departamento [" & lstrDepto & "] del producto en la base de datos." & vbNewLine
                                    End If
                                Else
                                    If IsNumeric(vlstrSgtFila(9)) Then
                                        ' A text family is matched by Descripcion inside the
                                        ' department and replaced by its Familia key.
                                        Dim vDRs99 As DataRow() = pDGyCP.Tables("FAM").Select("Departamento = " & vlstrSgtFila(9) & " and Descripcion = '" & EscaparValorFiltro(vlstrSgtFila(gp_PrecioMN)) & "'")

                                        If vDRs99.Length = 0 Then
                                            lvstrUdeM &= "No se encontró la familia [" & vlstrSgtFila(gp_PrecioMN) & "] dentro del departamento [" & lstrDepto & "] del producto en la base de datos." & vbNewLine
                                        Else
                                            vlstrSgtFila(gp_PrecioMN) = vDRs99(0)("Familia")
                                        End If
                                    Else
                                        lvstrUdeM &= "No se encontró la familia [" & vlstrSgtFila(gp_PrecioMN) & "] dentro del departamento [" & lstrDepto & "] del producto en la base de datos." & vbNewLine
                                    End If
                                End If
                            End If

                            If Convert.ToString(vlstrSgtFila(gp_Descuento)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignada una presentacion para el producto." & vbNewLine
                            Else
                                ' The presentation follows the brand pattern: a numeric key must
                                ' exist, and a text description is swapped for its Presentacion
                                ' key.
                                If IsNumeric(vlstrSgtFila(gp_Descuento)) Then
                                    If pDGyCP.Tables("PRE").Select("Presentacion = " & vlstrSgtFila(gp_Descuento)).Length = 0 Then
                                        lvstrUdeM &= "No se encontró la presentacion [" & vlstrSgtFila(gp_Descuento) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                Else
                                    Dim vDRs100 As DataRow() = pDGyCP.Tables("PRE").Select("Descripcion = '" & EscaparValorFiltro(vlstrSgtFila(gp_Descuento)) & "'")

                                    If vDRs100.Length > 0 Then
                                        vlstrSgtFila(gp_Descuento) = vDRs100(0)("Presentacion")
                                    Else
                                        lvstrUdeM &= "No se encontró la presentacion [" & vlstrSgtFila(gp_Descuento) & "] del producto en la base de datos." & vbNewLine
                                    End If
                                End If
                            End If

                            If Convert.ToString(vlstrSgtFila(gp_ImpuestoR)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignado un contenido del producto." & vbNewLine
                            Else
                                ' Content is only checked for zero when numeric; text content
                                ' passes.
                                If IsNumeric(vlstrSgtFila(gp_ImpuestoR)) Then
                                    If vlstrSgtFila(gp_ImpuestoR) = 0 Then
                                        lvstrUdeM &= "El contenido del producto no puede ser 0." & vbNewLine
                                    End If
                                End If
                            End If

                            If Convert.ToString(vlstrSgtFila(gp_ImpuestoRMN)).Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignada una unidad de medida de producto." & vbNewLine
                            Else
                                ' The unit is first matched as a ClaveUnidad. If that fails, it is
                                ' matched by Nombre and replaced with the ClaveUnidad found; a
                                ' direct key match is kept as written.
                                Dim vDRs100 As DataRow() = pDGyCP.Tables("UdeMSAT").Select("ClaveUnidad = '" & EscaparValorFiltro(vlstrSgtFila(gp_ImpuestoRMN)) & "'")


                                If vDRs100.Length() = 0 Then
                                    vDRs100 = pDGyCP.Tables("UdeMSAT").Select("Nombre = '" & EscaparValorFiltro(vlstrSgtFila(gp_ImpuestoRMN)) & "'")

                                    If vDRs100.Length() = 0 Then
                                        lvstrUdeM &= "No se encontró la unidad de medida [" & vlstrSgtFila(gp_ImpuestoRMN) & "] del producto en la base de datos." & vbNewLine
                                    Else
                                        vlstrSgtFila(gp_ImpuestoRMN) = vDRs100(0)("ClaveUnidad")
                                    End If
                                End If
                            End If

                            ' A value that became 0 in column 14 is caught by the zero check
                            ' below, so a non-numeric selling price ends up reported as 0.
                            If vlstrSgtFila(gp_ImpuestoT).ToString().Trim().Length() = 0 Then
                                lvstrUdeM &= "No tiene asignado un precio de venta del producto." & vbNewLine
                            Else
                                If IsNumeric(vlstrSgtFila(gp_ImpuestoT)) Then
                                    If vlstrSgtFila(gp_ImpuestoT) = 0 Then
                                        lvstrUdeM &= "El precio de venta del producto no puede ser 0." & vbNewLine
                                    End If
                                End If
                            End If

                            ' A row with any error is not added at all. Only its messages are
                            ' kept, and the import carries on with the next row.
                            If lvstrUdeM.Trim().Length() > 0 Then
                                strMsg &= lstrMsgError & lvstrUdeM
                            Else
                                ' Values are positional, so their order must follow the column
                                ' order of the Articulos table. The cost (slot 7) is passed twice
                                ' and seven numeric fields start at 0.
                                dsArticulos.Tables("Articulos").Rows.Add(0,
                                                                         vlstrSgtFila(1),
                                                                         vlstrSgtFila(2),
                                                                         vlstrSgtFila(3),
                                                                         vlstrSgtFila(4),
                                                                         vlstrSgtFila(6),
                                                                         vlstrSgtFila(gp_Descuento),
                                                                         vlstrSgtFila(gp_ImpuestoR),
                                                                         vlstrSgtFila(gp_ImpuestoRMN),
                                                                         vlstrSgtFila(7),
                                                                         vlstrSgtFila(7),
                                                                         0,
                                                                         0,
                                                                         0,
                                                                         0,
                                                                         0,
                                                                         0,
                                                                         0,
                                                                         vlstrSgtFila(8),
                                                                         vlstrSgtFila(9),
                                                                         vlstrSgtFila(gp_PrecioMN),
                                                                         vlstrSgtFila(gp_ImpuestoT),
                                                                         vlstrSgtFila(gp_ImpuestoTMN),
                                                                         vlstrSgtFila(16),
                                                                         vlstrSgtFila(gp_TotalMN),
                                                                         vlstrSgtFila(5))

                                ' Each tax entry becomes one Impuestos row of type "T", linked to
                                ' the article by the record number in slot 1, with currency "MXN"
                                ' and rate 1.
                                If Not IsNothing(lImpT) Then
                                    For lintCntImps As Integer = 0 To UBound(lImpT, 2)
                                        dsArticulos.Tables("Impuestos").Rows.Add(0,
                                                                         vlstrSgtFila(1),
                                                                         "T",
                                                                         lImpT(2, lintCntImps),
                                                                         lImpT(4, lintCntImps),
                                                                         lImpT(5, lintCntImps),
                                                                         lImpT(1, lintCntImps),
                                                                         lImpT(3, lintCntImps),
                                                                         lImpT(6, lintCntImps),
                                                                         lImpT(7, lintCntImps),
                                                                         "MXN",
                                                                         1#)
                                    Next
                                End If
                                If Not IsNothing(lMats) Then
                                    For lintCntImps As Integer = 0 To UBound(lMats, 2)
                                        dsArticulos.Tables("Impuestos").Rows.Add(0,
                                                                                 vlstrSgtFila(1),
                                                                                 "R",
                                                                                 lMats(2, lintCntImps),
                                                                                 lMats(4, lintCntImps),
                                                                                 lMats(5, lintCntImps),
                                                                                 lMats(1, lintCntImps),
                                                                                 lMats(3, lintCntImps),
                                                                                 lMats(6, lintCntImps),
                                                                                 lMats(7, lintCntImps),
                                                                                 "MXN",
                                                                                 1#)
                                    Next
                                End If
                            End If
                        End If

                        ' Progress advances once per row read, whether the row was accepted or
                        ' not.
                        PBar.Valor = lintCntLins - 6
                        PBar.Refresh()
                    Next

                    PBar.Hide()
                    PBar.Dispose()

                    'FIN CONTROL DEL PROGRESS BAR.

                    'FIN PROCESO DE LINEAS.

                    Me.Cursor = Cursors.Default
                    Application.DoEvents()
                End If
            End If

            Finally
                ' The Finally block runs even when reading throws. It closes the workbook and
                ' quits Excel before handing each COM object to ReleaseExcelObject.
                If objLibro IsNot Nothing Then objLibro.Close()
                objApp_EXCEL.Quit()

                ' Only the last range read is still referenced here; each earlier one was replaced
                ' in rngCelda as the loops advanced.
                If rngCelda IsNot Nothing Then ReleaseExcelObject(rngCelda)
                ReleaseExcelObject(objApp_EXCEL)
                If objLibro IsNot Nothing Then ReleaseExcelObject(objLibro)
                ReleaseExcelObject(objHojaCosteoOrigen)
            End Try

            ' Groups all Articulos rows by Producto and keeps each code that appears more than
            ' once, together with its count.
            Dim xdis1 = From item In dsArticulos.Tables("Articulos").AsEnumerable()
                        Group By codigo = item.Field(Of String)("Producto") Into Group
                        Where Group.Count > 1
                        Select Producto = codigo, Cantidad = Group.Count()

            If xdis1.Any() Then
                ' Duplicates are added to the same message as row errors, so they also make the
                ' call return False.
                strMsg &= "Se encontraron codigos de producto duplicado." & vbNewLine
                For Each articulo In xdis1
                    strMsg &= $"Producto: {articulo.Producto} - Cantidad: {articulo.Cantidad}" & vbNewLine
                Next
            End If

            ' Alternate codes that are empty or "0" are left out, so articles without a real
            ' alternate code never count as duplicates.
            Dim xdis3 = From artcodalt In dsArticulos.Tables("Articulos").AsEnumerable()
                        Let codAlterno As String = artcodalt.Field(Of String)("CodigoAlterno")
                        Where Not String.IsNullOrEmpty(artcodalt.Field(Of String)("CodigoAlterno")) AndAlso
                              Not artcodalt.Field(Of String)("CodigoAlterno").Equals("0")
                        Group artcodalt By codAlterno Into GrupoCodigo = Group
                        Where GrupoCodigo.Count > 1 AndAlso codAlterno IsNot Nothing
                        Select CodigoAlterno = codAlterno, Cantidad = GrupoCodigo.Count

            If xdis3.Any() Then
                strMsg &= "Se encontraron códigos alternos duplicados." & vbNewLine
                For Each articulo In xdis3
                    strMsg &= $"Código Alterno: {articulo.CodigoAlterno} - Cantidad: {articulo.Cantidad}" & vbNewLine
                Next

            End If

            ' Any collected text marks the import as failed. The list opens with Show, not
            ' ShowDialog, so this method returns without waiting for it to close.
            If strMsg.ToString().Trim().Length > 0 Then
                lRetVal = False

                Dim frmErr As New frmListaDeErrores

                frmErr.rtbListaDeErrores.Text = strMsg
                frmErr.Show()
            End If

        End If

        ' When the dialog is cancelled, False is returned here without any other work.
        Return lRetVal

    End Function

    ''' <summary>
    ''' Doubles each single quote so that a value can sit inside a quoted DataTable.Select literal.
    ''' For example, O'Neil becomes O''Neil. Nothing becomes an empty string through
    ''' Convert.ToString.
    ''' </summary>
    Private Function EscaparValorFiltro(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

End Class

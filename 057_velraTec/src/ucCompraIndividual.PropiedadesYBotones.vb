Imports clsBuscarP.clsBuscarPDG
Imports clsBuscar.clsBuscar
Imports Microsoft.VisualBasic.DateAndTime
Imports garveVex
Imports clsConsultarPedido
Imports clsProcGenerales.clsProcGenerales
Imports clsAVI7N
Imports clsArchivosXML.clsArchivosXML
Imports System.Xml
Imports System.IO
Imports System.Runtime
Imports System.Data.OleDb
Imports velraTec.mdlDefinicionesGlobales
Imports clsBuscarProveedor.clsBuscarProveedor
Imports clsVideoTutorial.clsVideoTutorial
Imports System.Math
Imports clsCrearUsaTKN.clsCrearUsaTKN
Imports clsAVI7N.clsAVI7N

Partial Public Class ucCompraIndividual
    Inherits UserControl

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
    Public Property DGyCP As DataSet
        Get
            Return pDGyCP
        End Get
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    Public WriteOnly Property AlmacenCompra As Integer
        Set(value As Integer)
            pAlmacenCompra = value
        End Set
    End Property
    Public WriteOnly Property AlmacenNombre As String
        Set(value As String)
            pAlmacenNombre = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property
    Public WriteOnly Property IdCompraE As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property
    Public WriteOnly Property Proveedor As Integer
        Set(value As Integer)
            pProveedor = value
            If pProveedor > 0 Then
                tbProveedor.Text = pProveedor
            Else
                tbProveedor.Text = ""
            End If
        End Set
    End Property
    Public WriteOnly Property NombreProveedor As String
        Set(value As String)
            pNombreProveedor = value
            tbNombreProveedor.Text = pNombreProveedor
        End Set
    End Property
    Public WriteOnly Property NombreDeUsuario As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Saves the chosen tax mode to the user's settings before any validation, so the choice
    ''' persists even when validation then stops the save. In modes 2 and 3 ValidaCompra runs first
    ''' and receives lValida. In every other mode lValida stays True and btnAceptarClick runs
    ''' without validation.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim lValida As Boolean = True
        Dim lImpuestosIncluidos As Boolean = False

        If rbtnImpuestosIncluidos.Checked Then
            lImpuestosIncluidos = True
        End If

        ' SaveSetting stores the Boolean under application AVI7, section COM, key IMPINC, as the
        ' text True or False.
        SaveSetting("AVI7", "COM", "IMPINC", lImpuestosIncluidos)

        ' VB's Or evaluates both comparisons; that does no harm here because both are plain
        ' integer tests.
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            ValidaCompra(lValida)
        End If

        If lValida Then
            btnAceptarClick()
        End If
    End Sub
    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click
        Dim lIdPedido As Integer

        If IsNumeric(tbOrdenDeCompra.Text) Then
            lIdPedido = Integer.Parse(tbOrdenDeCompra.Text)
        End If

        ' AgregarProducto takes no arguments.
        AgregarProducto()

    End Sub
    ''' <summary>
    ''' Supplier lookup runs only in modes 2 and 3. BuscarProveedor is given the table, code field
    ''' and name field to search, and fills lRetorno with the code and lNombre with the name; both
    ''' start as Nothing.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(sender As Object, e As EventArgs) Handles btnBuscarProveedor.Click
        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            Dim lNomTab, lNomFld, lNomFldN, lRetorno, lNombre As Object

            lNomTab = "AVI010PRV"
            lNomFld = "Proveedor"
            lNomFldN = "Nombre"

            lRetorno = Nothing
            lNombre = Nothing

            Dim lProveedor = New clsBuscarProveedor.clsBuscarProveedor()

            lProveedor.BuscarProveedor(pServidor, pBaseDeDatos, lNomTab, lNomFld, lNomFldN, lRetorno, lNombre)

            ' Both text boxes change only when a non-blank code comes back, so cancelling the
            ' search keeps the current supplier. The name is written only if it was also returned.
            If Not IsNothing(lRetorno) Then
                If lRetorno.ToString.Trim.Length > 0 Then
                    tbProveedor.Text = lRetorno.ToString.Trim
                    If Not IsNothing(lNombre) Then
                        tbNombreProveedor.Text = lNombre.ToString.Trim
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' The clearing routine is called only when the products grid has rows; otherwise the user gets
    ''' an error message and nothing changes.
    ''' </summary>
    Private Sub btnBorraTodo_Click(sender As Object, e As EventArgs) Handles btnBorraTodo.Click
        If dgvProductos.Rows.Count > 0 Then
            btnBorraTodoClick()
        Else
            MsgBox("No existen productos que eliminar de la compra en proceso.",
                MsgBoxStyle.Critical,
                "GRID SIN PRODUCTOS")
        End If
    End Sub
    ''' <summary>
    ''' Opens the payment-terms form as a modal dialog in mode 3, passing the shared DataSet, the
    ''' total to pay and the current MDP and FDP text.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        Dim Formular As New frmFormaDePago

        Formular.DGyCP = pDGyCP
        Formular.ProcesoDeOperacion = 3
        Formular.ImporteCompra = tbTotalAPagar.Text
        Formular.MDP = tbMDP.Text
        Formular.FDP = tbFDP.Text
        Formular.NombreDeUsuario = pNombreDeUsuario

        ' InicializarControl is called after every property is set and before ShowDialog, so the
        ' form starts from the values passed in.
        Formular.InicializarControl()
        Formular.WindowState = FormWindowState.Normal
        Formular.StartPosition = FormStartPosition.CenterScreen
        Formular.ShowDialog()

        ' The form is disposed once its modal dialog closes.
        Formular.Dispose()
    End Sub
    Private Sub btnLeerXL_Click(sender As Object, e As EventArgs) Handles btnLeerXL.Click
        Dim lProcesarDocumento As String = Nothing

        If pProcesoDeOperacion = 2 Then
            ' With nothing selected, lProcesarDocumento stays Nothing, no Case matches and the
            ' click does nothing.
            If cmbTipoDeDocumento.SelectedIndex >= 0 Then
                lProcesarDocumento = cmbTipoDeDocumento.SelectedValue
            End If

            Select Case lProcesarDocumento
                Case "I"
                    Dim lExistenciasActuales, lCantidadDelArchivo As Integer
                    Dim lRenglonActual, lUltimoRenglon As Integer
                    lExistenciasActuales = 0
                    lCantidadDelArchivo = 0
                    lRenglonActual = 0
                    lUltimoRenglon = 0
                    ' The inventory path builds an empty DataSet holding the article and tax
                    ' tables. ValidarInventario receives it along with four counters that start at
                    ' zero. ProcesarElInventario runs only when the check returns True and gets
                    ' the same counters and DataSet.
                    Dim lTablaProductos As DataSet = New DataSet
                    Dim lInventarioCorrecto As Boolean

                    Call CrearTablaDeArticulos(lTablaProductos)
                    Call CrearTablaDeImpuestos(lTablaProductos)

                    lInventarioCorrecto = ValidarInventario(lExistenciasActuales, lCantidadDelArchivo, lRenglonActual, lUltimoRenglon, lTablaProductos)

                    If Not lInventarioCorrecto Then
                        Exit Sub
                    Else
                        Call ProcesarElInventario(lExistenciasActuales, lCantidadDelArchivo, lRenglonActual, lUltimoRenglon, lTablaProductos)
                        Exit Sub
                    End If
                Case "R"
                    btnLeerXLRemision()
                Case "T"
                    btnLeerXLTraspaso()
            End Select
        Else
            MsgBox("Solo se permite al agregar un nuevo documento.",
                MsgBoxStyle.Information,
                "LEER XL NO PERMITIDO")
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick one existing XML file, starting in the Downloads folder of the user
    ''' profile.
    ''' </summary>
    Private Sub btnLeerXML_Click(sender As Object, e As EventArgs) Handles btnLeerXML.Click
        Dim reader As New OpenFileDialog
        Dim lNombre As String = ""
        reader.CheckFileExists = True
        reader.CheckPathExists = True
        reader.InitialDirectory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        reader.Multiselect = False
        reader.DefaultExt = "xml"
        reader.FileName = ""
        reader.Filter = "Archivos XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        reader.Title = "Seleccionar fichero XML a a importar."

        If reader.ShowDialog() = DialogResult.OK Then
            Try
                lNombre = reader.FileName
            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            End Try
        End If

        ' lNombre keeps its empty starting value when the dialog is cancelled, so no import
        ' happens.
        If lNombre.Trim > "" Then
            ImportarArchivo(lNombre)

            ' After the import the tax grids are filled in and dgvImpuestosR and dgvImpuestosT are
            ' emptied. The document check then runs with Leave, where the button passes Boton.
            ComplementarGridsImpuestos()
            dgvImpuestosR.Rows.Clear()
            dgvImpuestosT.Rows.Clear()

            btnValidaDocumentoClick("Leave")
        End If
    End Sub
    ''' <summary>
    ''' Only modes 2 and 3 react. The clicked button itself is handed to
    ''' ActualizaInformacionDelCombo.
    ''' </summary>
    Private Sub btnTipoDeMoneda_Click(sender As Object, e As EventArgs) Handles btnTipoDeMoneda.Click
        Dim lBoton As Button

        If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
            lBoton = CType(sender, Button)
            ActualizaInformacionDelCombo(lBoton)
        End If
    End Sub
    ''' <summary>
    ''' Runs the same document check as the XML import, but passes Boton to mark a button click.
    ''' </summary>
    Private Sub btnValidaDocumento_Click(sender As Object, e As EventArgs) Handles btnValidaDocumento.Click
        btnValidaDocumentoClick("Boton")
    End Sub
    ''' <summary>
    ''' Opens the video tutorial through clsVideoTutorial after giving it the video address.
    ''' </summary>
    Private Sub pbVideoTutorial_Click(sender As Object, e As EventArgs) Handles pbVideoTutorial.Click
        Dim lVideo As New clsVideoTutorial.clsVideoTutorial

        lVideo.Video = "https://www.youtube.com/watch?v=ca-BJeBWAp8"
        lVideo.VideoTutorial()
    End Sub

    ''' <summary>
    ''' Switches between national currency and a foreign one. When checked, the combo is hidden and
    ''' cleared, the currency becomes pMON and the rate becomes 1.0. When unchecked, the combo shows
    ''' its first entry and that currency's exchange rate is read.
    ''' </summary>
    Private Sub chbMonedaNacional_CheckedChanged(sender As Object, e As EventArgs) Handles chbMonedaNacional.CheckedChanged
        If chbMonedaNacional.Checked Then
            cmbMoneda.Enabled = False
            cmbMoneda.Visible = False
            cmbMoneda.SelectedIndex = -1
            tbMonedaNacional.Visible = True
            pMonSel = pMON
            pTdCSel = 1.0
        Else
            cmbMoneda.Enabled = True
            cmbMoneda.Visible = True
            If cmbMoneda.Items.Count > 0 Then cmbMoneda.SelectedIndex = 0
            tbMonedaNacional.Visible = False
            ' If the combo has no items, the currency falls back to pMON at rate 1.0 even though
            ' the box is unchecked.
            If cmbMoneda.Items.Count > 0 Then
                Dim lTdC As New clsALVIVIO.clsMantHistoricoMonedas

                Dim lReader As OleDbDataReader = Nothing
                ' TipoDeCambioPorMoneda takes the database before the server, the reverse of the
                ' order BuscarProveedor uses above.
                lReader = lTdC.TipoDeCambioPorMoneda(pBaseDeDatos, pServidor, cmbMoneda.SelectedValue)

                ' If no rate row comes back, pMonSel and pTdCSel keep their previous values. Only
                ' the first row is read.
                If lReader.HasRows Then
                    lReader.Read()

                    Dim lFecha As Object = lReader.Item("Fecha")
                    Dim lHora As Object = lReader.Item("Hora")
                    Dim lValorCom As Decimal = CDec(lReader.Item("ValorDeCompra"))
                    Dim lValorVta As Decimal = CDec(lReader.Item("ValorDeVenta"))
                    Dim lValorPro As Decimal = CDec(lReader.Item("ValorPromedio"))

                    pMonSel = lReader.Item("Moneda").ToString.Trim
                    ' The row's flags choose which rate to use, checked in the order purchase,
                    ' sale, then average. If none is set, pTdCSel keeps its previous value.
                    If CBool(lReader.Item("UsarVC")) = True Then
                        pTdCSel = CDec(lReader.Item("ValorDeCompra"))
                    ElseIf CBool(lReader.Item("UsarVV")) = True Then
                        pTdCSel = CDec(lReader.Item("ValorDeVenta"))
                    ElseIf CBool(lReader.Item("UsarVP")) = True Then
                        pTdCSel = CDec(lReader.Item("ValorPromedio"))
                    End If
                End If
                lReader.Close()

                ' The warning shows only in modes 2 and 3, but the rate text and converted total
                ' below are updated in every mode.
                If pProcesoDeOperacion = 2 Or pProcesoDeOperacion = 3 Then
                    MsgBox("Verifique el tipo de cambio si su venta sera en moneda extranjera." & vbNewLine & vbNewLine &
                        "Moneda seleccionada [" & pMonSel.trim &
                        "]. TipoDeCambio [" & Format(pTdCSel, "###,###,###,##0.00##") & "]",
                        MsgBoxStyle.Exclamation,
                        "VENTA EN MONEDA EXTRANJERA")
                End If

                ' The rate is shown with at least two and at most four decimals. For example,
                ' 18.25 shows as 18.25 and 18.123456 as 18.1235.
                tbTipoCambio.Text = Format(pTdCSel, "###,###,###,##0.00##")

                ' The supplied total is converted to national currency only when its text is
                ' numeric. For example, 1234.5 at a rate of 18.25 gives 22529.625, shown as
                ' 22,529.625.
                If IsNumeric(tbTotalSurtido.Text) Then
                    Dim lTotal As Decimal = tbTotalSurtido.Text
                    Dim lTotalMN As Decimal = 0.0
                    lTotalMN = lTotal * pTdCSel
                    tbTotalSurtidoMN.Text = Format(lTotalMN, "###,###,###,##0.00####")
                End If
            Else
                pMonSel = pMON
                pTdCSel = 1.0
            End If
        End If
    End Sub

    ''' <summary>
    ''' The layout workbook is read and checked as the purchase capture (ucCompra) does it, with this
    ''' screen's server, database and catalogues.
    ''' </summary>
    Private Function ValidarInventario(ByRef ALM As Integer, ByRef NAV As Integer, ByRef ZNA As Integer, ByRef ANA As Integer, ByRef dsArticulos As DataSet) As Boolean
        Using oCompra As New ucCompra With {.Servidor = pServidor, .BaseDeDatos = pBaseDeDatos, .DGyCP = pDGyCP}
            Return oCompra.ValidarInventario(ALM, NAV, ZNA, ANA, dsArticulos)
        End Using
    End Function
End Class

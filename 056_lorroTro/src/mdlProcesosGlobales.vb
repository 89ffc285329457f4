Imports System.Math

''' <summary>
''' The members of 089's module of the same name that 056's till and quotation screens call, joined
''' here to 070's module (linked into this part), with the ones the screens call and no part holds.
''' </summary>
Partial Module mdlProcesosGlobales

  ''' <summary>
  ''' Only blanks the two strings it is given, so the supplier routines also use it for a supplier
  ''' code and name.
  ''' </summary>
  Public Sub LimpiarInformacionDelCliente(ByRef Cliente As String, ByRef NombreDelCliente As String)
    Cliente = ""
    NombreDelCliente = ""
  End Sub
  ''' <summary>
  ''' The commission is reset to the text "0.00" rather than emptied, so the box still holds text
  ''' that parses as zero.
  ''' </summary>
  Public Sub LimpiarInformacionDelVendedor(ByRef Vendedor As String, ByRef PorcentajeDeComision As String, ByRef NombreDelVendedor As String)
    Vendedor = ""
    PorcentajeDeComision = "0.00"
    NombreDelVendedor = ""
  End Sub
  ''' <summary>
  ''' Opens the stock-lookup dialog for one warehouse. All the control's properties, including the
  ''' shared dataset pDGyCP, are assigned before InicializarControl runs, and it starts from
  ''' whatever values are set at that moment.
  ''' </summary>
  Public Sub ClicEnBtnF4(BaseDeDatos As String, Servidor As String, Almacen As Integer, NombreDeUsuario As String)
    Dim ofrmConsultarExistencias As New frmConsultarExistencias
    With ofrmConsultarExistencias.UcConsExistencias1
      .BaseDeDatos = BaseDeDatos
      .Servidor = Servidor
      .Almacen = Almacen
      .DGyCP = pDGyCP
      .NombreDeUsuario = NombreDeUsuario
      .InicializarControl()
    End With
    ' ShowDialog blocks until the user closes the lookup; nothing is read back from it.
    ofrmConsultarExistencias.ShowDialog()
  End Sub
  ''' <summary>
  ''' Lets the user pick a customer in the search dialog, then loads that customer's details into
  ''' the form. Text properties of controls are passed ByRef to BuscarInformacionDelCliente; VB
  ''' copies each value in and writes the result back to the property after the call, which is how
  ''' the name, price list and points boxes get filled.
  ''' </summary>
  Public Sub ClicEnBtnCliente(pBaseDeDatos As String, pServidor As String, pFechaDeOperacion As Object, pNombreDeUsuario As String,
                              pManejaSistemaDePuntos As Boolean, Formulario As IWin32Window, ByRef LimiteDeCredito As Decimal, ByRef Disponible As Decimal,
                              ByRef tbCliente As TextBox, ByRef tbNombreDelCliente As TextBox, ByRef RFCCliente As Object, ByRef lblAlarma As Label,
                              ByRef tbListaDePrecios As TextBox, ByRef tbPuntosAcumulados As TextBox, ByRef tbPuntosXVenta As TextBox, ByRef ttToolTip As ToolTip,
                              ByRef PersonaFoM As String, ByRef usoCFDIxCliente As String, ByRef ClaveRegimenFiscal As Object, RegimenFiscal As Object)

    ' Credit limit and available credit start at zero, so they read zero if the user cancels the
    ' search.
    LimiteDeCredito = 0
    Disponible = 0

    ' The search dialog is pointed at the customer view, keyed by Cliente and showing Nombre. It
    ' stays invisible until ShowDialog opens it as a modal window over Formulario.
    Dim ofrmBuscar As New frmBuscar
    With ofrmBuscar
      .UcBuscar1.Servidor = pServidor
      .UcBuscar1.BaseDeDatos = pBaseDeDatos
      .UcBuscar1.TablaOVista = "GARLERA023CLI"
      .UcBuscar1.CampoLlave = "Cliente"
      .UcBuscar1.CampoDescripcion = "Nombre"
      .UcBuscar1.CampoFotografia = "Fotografia"
      .Visible = False
    End With
    ofrmBuscar.ShowDialog(Formulario)
    Try
      ' Registro holds the chosen key; a non-numeric value or zero means nothing was picked, and
      ' the form is left unchanged.
      If IsNumeric(ofrmBuscar.UcBuscar1.Registro) Then
        If ofrmBuscar.UcBuscar1.Registro > 0 Then
          tbCliente.Text = ofrmBuscar.UcBuscar1.Registro
          tbNombreDelCliente.Text = ""
          ' Alarma and Addenda only receive what the lookup returns and are dropped when this
          ' routine ends. EnterEnCliente passes FacturarModoPrueba and its own Addenda in those
          ' positions instead.
          Dim laLlave As String = ""
          Dim laInformacion As String = ""
          Dim Alarma As Integer = 0
          Dim Addenda As String = ""
          If BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, RFCCliente,
                                         pManejaSistemaDePuntos, LimiteDeCredito, Disponible, lblAlarma.Text,
                                         PersonaFoM, usoCFDIxCliente, Alarma, Addenda, ClaveRegimenFiscal, RegimenFiscal, tbNombreDelCliente.Text, tbListaDePrecios.Text, laLlave, laInformacion, tbPuntosAcumulados.Text, tbPuntosXVenta.Text) Then
            ' On success the tooltip over the name shows the extra details for 8 seconds. On
            ' failure the tooltip is emptied and both code and name are blanked, so a failed
            ' lookup leaves neither on screen.
            AsignaToolTipAControl(tbNombreDelCliente, laInformacion, ttToolTip, 8000)
          Else
            AsignaToolTipAControl(tbNombreDelCliente, "", ttToolTip, 5000)
            LimpiarInformacionDelCliente(tbCliente.Text, tbNombreDelCliente.Text)
          End If
        End If
      End If
    Catch ex As Exception
      ' Any exception while loading the selection is caught here and leaves the customer code and
      ' name blank.
      tbCliente.Text = ""
      tbNombreDelCliente.Text = ""
    End Try
    ' Disposal comes after the Try block, so the dialog is released whether the lookup succeeded,
    ' failed or threw.
    ofrmBuscar.Dispose()
  End Sub
  ''' <summary>
  ''' Seller counterpart: searches the employee view keyed by Empleado and showing NombreCompleto,
  ''' then loads the seller's name. When the lookup fails, the commission box is reset along with
  ''' code and name.
  ''' </summary>
  Public Sub ClicEnBtnVendedor(pBaseDeDatos As String, pServidor As String, pNombreDeUsuario As String, Formulario As IWin32Window,
                               ByRef tbVendedor As TextBox, ByRef tbNombreDelVendedor As TextBox, ByRef tbPorcentajeDeComision As TextBox,
                               ByRef ttToolTip As ToolTip)
    Dim ofrmBuscar As New frmBuscar
    With ofrmBuscar
      .UcBuscar1.BaseDeDatos = pBaseDeDatos
      .UcBuscar1.Servidor = pServidor
      .UcBuscar1.TablaOVista = "GARLERA085EMP"
      .UcBuscar1.CampoLlave = "Empleado"
      .UcBuscar1.CampoDescripcion = "NombreCompleto"
      .UcBuscar1.CampoFotografia = "Fotografia"
      .Visible = False
    End With
    ofrmBuscar.ShowDialog(Formulario)
    Try
      If IsNumeric(ofrmBuscar.UcBuscar1.Registro) Then
        If ofrmBuscar.UcBuscar1.Registro > 0 Then
          tbVendedor.Text = ofrmBuscar.UcBuscar1.Registro
          tbNombreDelVendedor.Text = ""
          ' tbVendedor.Text was just set from a numeric Registro, so this check passes whenever
          ' the outer checks did.
          If IsNumeric(tbVendedor.Text) Then
            If BuscarInformacionDelVendedor(pBaseDeDatos, pServidor, tbVendedor.Text, tbNombreDelVendedor.Text, "") Then
              ' The tooltip repeats the seller's name, since the seller lookup is given no
              ' information string to fill.
              AsignaToolTipAControl(tbNombreDelVendedor, tbNombreDelVendedor.Text, ttToolTip, 8000)
            Else
              AsignaToolTipAControl(tbNombreDelVendedor, "", ttToolTip, 5000)
              LimpiarInformacionDelVendedor(tbVendedor.Text, tbPorcentajeDeComision.Text, tbNombreDelVendedor.Text)
            End If
          End If
        End If
      End If
    Catch ex As Exception
      tbVendedor.Text = ""
      tbNombreDelVendedor.Text = ""
    End Try
    ofrmBuscar.Dispose()
  End Sub
  ''' <summary>
  ''' AutoPopDelay belongs to the ToolTip component, not to one control. The delay set here applies
  ''' to every control sharing that ToolTip until the next call changes it. Objeto is passed
  ''' late-bound to SetToolTip, so it must be a Control at run time.
  ''' </summary>
  Public Sub AsignaToolTipAControl(ByRef Objeto As Object, Texto As String, ByRef ttCotizacion As ToolTip, Optional Delay As Integer = 5000)
    ttCotizacion.AutoPopDelay = Delay
    ttCotizacion.SetToolTip(Objeto, Texto)
  End Sub
  ''' <summary>
  ''' Loads a customer from a code typed into tbCliente and reports through ClienteCargado whether
  ''' the load succeeded. It uses the same lookup and copy-back as ClicEnBtnCliente, but
  ''' FacturarModoPrueba and Addenda are returned to the caller.
  ''' </summary>
  Public Sub EnterEnCliente(pBaseDeDatos As String, pServidor As String,
                            pManejaSistemaDePuntos As Boolean, pFechaDeOperacion As Date,
                            ByRef tbCliente As TextBox, ByRef RFCCliente As Object, ByRef lblAlarma As Label, ByRef tbCLienteNombre As TextBox,
                            ByRef tbListaDePrecios As TextBox, ByRef tbPuntosAcumulados As TextBox, ByRef tbPuntosXVenta As TextBox,
                            ByRef LimiteDeCredito As Decimal, ByRef Disponible As Decimal, ByRef ClienteCargado As Boolean, ByRef ttToolTip As ToolTip,
                            ByRef PersonaFoM As String, ByRef usoCFDIxCliente As String, ByRef FacturarModoPrueba As Integer, ByRef Addenda As String,
                            ByRef ClaveRegimenFiscal As Object, ByRef RegimenFiscal As String)
    Dim Registro As Integer = 0
    If IsNumeric(tbCliente.Text) Then
      ' Assigning the text to an Integer rounds it, so "12.7" counts as 13 for the check below;
      ' the lookup itself still receives the raw text.
      Registro = tbCliente.Text
    End If
    ' Zero, negative or non-numeric codes skip the database and just blank the fields.
    ' ClienteCargado is not touched on this path; TextChangedEntbCliente already clears it for
    ' non-numeric or zero codes.
    If Registro > 0 Then
      Dim laLlave As String = ""
      Dim laInformacion As String = ""
      If BuscarInformacionDelCliente(pBaseDeDatos, pServidor, tbCliente.Text, pFechaDeOperacion, RFCCliente,
                                     pManejaSistemaDePuntos, LimiteDeCredito, Disponible, lblAlarma.Text,
                                     PersonaFoM, usoCFDIxCliente, FacturarModoPrueba, Addenda,
                                     ClaveRegimenFiscal, RegimenFiscal, tbCLienteNombre.Text,
                                     tbListaDePrecios.Text, laLlave, laInformacion, tbPuntosAcumulados.Text, tbPuntosXVenta.Text) Then
        AsignaToolTipAControl(tbCLienteNombre, laInformacion, ttToolTip, 8000)
        ClienteCargado = True
      Else
        AsignaToolTipAControl(tbCLienteNombre, "", ttToolTip, 5000)
        LimpiarInformacionDelCliente(tbCliente.Text, tbCLienteNombre.Text)
        ClienteCargado = False
      End If
    Else
      AsignaToolTipAControl(tbCLienteNombre, "", ttToolTip, 5000)
      LimpiarInformacionDelCliente(tbCliente.Text, tbCLienteNombre.Text)
    End If
  End Sub
  ''' <summary>
  ''' Seller version of the Enter handlers. Any code that is not a positive number, or that the
  ''' lookup rejects, clears code, name and commission.
  ''' </summary>
  Public Sub EnterEnVendedor(pBaseDeDatos As String, pServidor As String,
                             ByRef tbVendedor As TextBox, ByRef tbNombreDelVendedor As TextBox, ByRef tbPorcentajeDeComision As TextBox,
                             ByRef ttToolTip As ToolTip)
    Dim Registro As Integer = 0
    If IsNumeric(tbVendedor.Text) Then
      Registro = tbVendedor.Text
    End If
    If Registro > 0 Then
      If BuscarInformacionDelVendedor(pBaseDeDatos, pServidor, tbVendedor.Text, tbNombreDelVendedor.Text, "") Then
        AsignaToolTipAControl(tbNombreDelVendedor, tbNombreDelVendedor.Text, ttToolTip, 8000)
      Else
        AsignaToolTipAControl(tbNombreDelVendedor, "", ttToolTip, 5000)
        LimpiarInformacionDelVendedor(tbVendedor.Text, tbPorcentajeDeComision.Text, tbNombreDelVendedor.Text)
      End If
    Else
      AsignaToolTipAControl(tbNombreDelVendedor, "", ttToolTip, 5000)
      LimpiarInformacionDelVendedor(tbVendedor.Text, tbPorcentajeDeComision.Text, tbNombreDelVendedor.Text)
    End If
  End Sub
  ''' <summary>
  ''' Steps the captured quantity up through ClicEnBtnMas1 and shows it with thousands separators
  ''' and exactly three decimals, e.g. 1234.5 becomes "1,234.500". Non-numeric text is left
  ''' untouched.
  ''' </summary>
  Public Sub ClicEnBtnMas(ByRef tbCaptura As TextBox)
    If IsNumeric(tbCaptura.Text) Then
      tbCaptura.Text = Format(ClicEnBtnMas1(tbCaptura.Text), "###,###,###,##0.000")
    End If
  End Sub
  ''' <summary>
  ''' Same as ClicEnBtnMas, but the quantity is stepped down through ClicEnBtnMenos1; this routine
  ''' applies no bound of its own to the result.
  ''' </summary>
  Public Sub ClicEnBtnMenos(ByRef tbCaptura As TextBox)
    If IsNumeric(tbCaptura.Text) Then
      tbCaptura.Text = Format(ClicEnBtnMenos1(tbCaptura.Text), "###,###,###,##0.000")
    End If
  End Sub
  ''' <summary>
  ''' Shows the customer details window for the code currently typed. The text is passed as is, so
  ''' an empty or invalid code reaches the control unchanged.
  ''' </summary>
  Public Sub ClicEntbClienteNombre(pServidor As String, pBaseDeDatos As String, FechaDeOperacion As Date, tbCliente As TextBox)
    Dim ofrmCliente As New frmInformacionCliente
    With ofrmCliente
      .Visible = False
      With .UcConsultaInformacion1
        .Servidor = pServidor
        .BaseDeDatos = pBaseDeDatos
        .FechaDeOperacion = FechaDeOperacion
        .Cliente = tbCliente.Text
      End With
      .ShowDialog()
    End With
  End Sub
  ''' <summary>
  ''' clsProcedimientosComunes picks the alarm label's colours from its current text, and they are
  ''' applied as background and foreground. Both start as Nothing, i.e. an empty Color.
  ''' </summary>
  Public Sub TextChangedEnlblAlarma(ByRef lblAlarma As Label)
    Dim cTextoDeAlarma As New clsProcedimientosComunes
    Dim NuevoColor As Color = Nothing
    Dim NuevoColorDeTexto As Color = Nothing
    cTextoDeAlarma.TextChangedEnAlarma(lblAlarma.Text, NuevoColor, NuevoColorDeTexto)
    lblAlarma.BackColor = NuevoColor
    lblAlarma.ForeColor = NuevoColorDeTexto
  End Sub
  ''' <summary>
  ''' Shows the step's prompt and enables dgvPedidos only at step 0, following
  ''' TextoCambiadoEntbProcesoDeCaptura.
  ''' </summary>
  Public Sub TextChangedEntbProcesoDeCaptura(ByRef tbProcesoDeCaptura As TextBox, ByRef lblCaptura As Label, ByRef dgvPedidos As DataGridView)
    Dim TextoDeRespuesta = ""
    Dim Habilitar = False
    TextoCambiadoEntbProcesoDeCaptura(tbProcesoDeCaptura.Text, TextoDeRespuesta, Habilitar)
    lblCaptura.Text = TextoDeRespuesta
    dgvPedidos.Enabled = Habilitar
  End Sub
  ''' <summary>
  ''' TextChangedEnTotalAPagar decides from the amount due and the points total whether the Cancel
  ''' button is enabled.
  ''' </summary>
  Public Sub TextChangedEntbTotal(tbTotalAPagar As TextBox, tbTotalEnPuntos As TextBox, ByRef btnCancelar As Button)
    Dim cTotalAPagar As New clsProcedimientosComunes
    btnCancelar.Enabled = cTotalAPagar.TextChangedEnTotalAPagar(tbTotalAPagar.Text, tbTotalEnPuntos.Text)
  End Sub
  ''' <summary>
  ''' Rewrites the alarm label text and background from the customer name, so clearing the name also
  ''' updates the alarm shown.
  ''' </summary>
  Public Sub TextChangedEntbClienteNombre(ByRef tbNombreDelCliente As TextBox, ByRef lblAlarma As Label)
    Dim cTextoNombreDelCliente As New clsProcedimientosComunes
    Dim MensajeAMostrar As String = ""
    Dim NuevoColor As System.Drawing.Color
    cTextoNombreDelCliente.TextChangedEnNombreDelCliente(tbNombreDelCliente.Text, MensajeAMostrar, NuevoColor)
    lblAlarma.Text = MensajeAMostrar
    lblAlarma.BackColor = NuevoColor
  End Sub
  ''' <summary>
  ''' Clears the seller's name and commission as soon as the seller code stops being a nonzero
  ''' number. A nonzero code leaves them alone until EnterEnVendedor reloads them.
  ''' </summary>
  Public Sub TextChangedEntbVendedor(tbVendedor As TextBox, ByRef tbVendedorNombre As TextBox, ByRef tbPorcentajeComision As TextBox)
    If Not IsNumeric(tbVendedor.Text) Then
      tbVendedorNombre.Text = ""
      tbPorcentajeComision.Text = 0
    Else
      ' Numeric text is compared as a number, so "0", "0.0" and "00" all count as zero.
      If tbVendedor.Text = 0 Then
        tbVendedorNombre.Text = ""
        tbPorcentajeComision.Text = 0
      End If
    End If
  End Sub
  ''' <summary>
  ''' Clears the name and marks the customer as not loaded whenever the code becomes non-numeric or
  ''' zero. Other numeric codes keep the current name and flag until EnterEnCliente runs.
  ''' </summary>
  Public Sub TextChangedEntbCliente(tbCliente As TextBox, ByRef tbNombreDelCliente As TextBox, ByRef ClienteCargado As Boolean)
    If Not IsNumeric(tbCliente.Text) Then
      tbNombreDelCliente.Text = ""
      ClienteCargado = False
    Else
      If tbCliente.Text = 0 Then
        tbNombreDelCliente.Text = ""
        ClienteCargado = False
      End If
    End If
  End Sub
  ''' <summary>
  ''' The points total is accumulated points plus points for this sale; a box that is not numeric
  ''' counts as zero. Example: "120" and "15.5" give 135.5. The sum is written without a format
  ''' string, as the Decimal's default text.
  ''' </summary>
  Public Sub TextChangedEntbPuntosAcumulados(tbPuntosAcumulados As TextBox, tbPuntosXVenta As TextBox, ByRef tbTotalEnPuntos As TextBox)
    Dim cPuntosAcumulados As Decimal = 0
    Dim cPuntosXVenta As Decimal = 0
    If IsNumeric(tbPuntosAcumulados.Text) Then
      cPuntosAcumulados = tbPuntosAcumulados.Text
    End If
    If IsNumeric(tbPuntosXVenta.Text) Then
      cPuntosXVenta = tbPuntosXVenta.Text
    End If
    tbTotalEnPuntos.Text = cPuntosAcumulados + cPuntosXVenta
  End Sub
  ''' <summary>
  ''' Fills the currency picker with every currency except the default one.
  ''' ObtenerMonedaPredeterminada runs first, so the default-currency values are refreshed from
  ''' TdeMSAT in the same call.
  ''' </summary>
  Public Sub LLenarComboDeMonedas(ByRef cmbMoneda As ComboBox)
    ObtenerMonedaPredeterminada()
    Dim DtAMostrar As DataTable = Nothing
    ' Clone copies only the columns, and ImportRow then copies the chosen rows, so the combo is
    ' bound to its own table and not to the one in pDGyCP.
    DtAMostrar = pDGyCP.Tables("TdeMSAT").Clone()
    Dim monedas As DataRow() = pDGyCP.Tables("TdeMSAT").Select("Predeterminado = 'False'")
    For Each moneda As DataRow In monedas
      DtAMostrar.ImportRow(moneda)
    Next
    ' When every currency is the default one, the combo keeps its previous DataSource instead of
    ' being emptied.
    If DtAMostrar.Rows.Count > 0 Then
      cmbMoneda.DataSource = DtAMostrar
      cmbMoneda.ValueMember = "Moneda"
      cmbMoneda.DisplayMember = "Moneda"
      ' USD is preselected; ValueMember is set first so the value is matched against the Moneda
      ' column.
      cmbMoneda.SelectedValue = "USD"
    End If
  End Sub
  ''' <summary>
  ''' Copies the fields of the first currency row flagged Predeterminado into the module-wide values
  ''' pMON to pVPM. If no row is flagged, those values keep whatever they held before.
  ''' </summary>
  Public Sub ObtenerMonedaPredeterminada()
    Dim ResultadoDeBusqueda As DataRow() = Nothing
    Dim DtMonedas As DataTable = pDGyCP.Tables("TdeMSAT").Clone()
    ResultadoDeBusqueda = pDGyCP.Tables("TdeMSAT").Select("Predeterminado=1")
    If ResultadoDeBusqueda.Count > 0 Then
      pMON = ResultadoDeBusqueda.ElementAt(0)("Moneda")
      pDES = ResultadoDeBusqueda.ElementAt(0)("Descripcion")
      pDEC = ResultadoDeBusqueda.ElementAt(0)("Decimales")
      pPVAR = ResultadoDeBusqueda.ElementAt(0)("PorcentajeVariacion")
      pIVIG = ResultadoDeBusqueda.ElementAt(0)("InicioVigencia")
      pFVIG = ResultadoDeBusqueda.ElementAt(0)("FinVigencia")
      pVDC = ResultadoDeBusqueda.ElementAt(0)("ValorDeCompra")
      pVDV = ResultadoDeBusqueda.ElementAt(0)("ValorDeVenta")
      pVPM = ResultadoDeBusqueda.ElementAt(0)("ValorPromedio")
    End If
  End Sub
  ''' <summary>
  ''' Fills a toolbar currency list with the exchange rates valid on FechaDeOperacion, one text item
  ''' per currency. Items are cleared even when the query returns no rows, so a date without rates
  ''' leaves the list empty.
  ''' </summary>
  Public Sub LLenarComboMonedasYTDC(BDD As String, SVR As String, FechaDeOperacion As Date, ByRef cmbMoneda As ToolStripComboBox)
    Dim oMonedas As New clsALVIVIO.clsMantHistoricoMonedas
    Dim olrMonedas As OleDb.OleDbDataReader = Nothing
    Dim dsMonedas As New DataSet
    olrMonedas = oMonedas.TipoDeCambioPorFecha(BDD, SVR, FechaDeOperacion)
    ' The TDC table is created only when the reader has rows, which is why the Contains check
    ' below guards the empty case.
    If olrMonedas.HasRows Then
      dsMonedas.Tables.Add("TDC")
      dsMonedas.Tables("TDC").Load(olrMonedas)
    End If
    cmbMoneda.Items.Clear()
    If dsMonedas.Tables.Contains("TDC") Then
      If dsMonedas.Tables("TDC").Rows.Count > 0 Then
        For Each registro As DataRow In dsMonedas.Tables("TDC").Rows
          Dim cMoneda As String = Nothing
          ' Each row's flags pick which value is shown: purchase value for UsarVC, otherwise sale
          ' value for UsarVV, otherwise average for UsarVP. A row with none set adds no item. The
          ' text is the currency, then date and time in parentheses, then the rate with two to six
          ' decimals; a value of 17.5 ends in "$17.50", 17.123456 in "$17.123456".
          If registro("UsarVC") = True Then
            cMoneda = registro("Moneda") & " (" & Format(CDate(registro("Fecha")), "yyyy-MM-dd") & " " &
                      Format(CDate(registro("Hora")), "HH:mm:ss") & ") " &
                      Format(registro("ValorDeCompra"), "$###,###,###,##0.00####")
            cmbMoneda.Items.Add(cMoneda)
          ElseIf registro("UsarVV") = True Then
            cMoneda = registro("Moneda") & " (" & Format(CDate(registro("Fecha")), "yyyy-MM-dd") & " " &
                      Format(CDate(registro("Hora")), "HH:mm:ss") & ") " &
                      Format(registro("ValorDeVenta"), "$###,###,###,##0.00####")
            cmbMoneda.Items.Add(cMoneda)
          ElseIf registro("UsarVP") = True Then
            cMoneda = registro("Moneda") & " (" & Format(CDate(registro("Fecha")), "yyyy-MM-dd") & " " &
                      Format(CDate(registro("Hora")), "HH:mm:ss") & ") " &
                      Format(registro("ValorPromedio"), "$###,###,###,##0.00####")
            cmbMoneda.Items.Add(cMoneda)
          End If
        Next
      End If
    End If
  End Sub
  ''' <summary>
  ''' Takes one line's amounts off the running totals, reading and writing them in the text boxes.
  ''' Discount and taxes drop by the line's values and the total by its global price. The subtotal
  ''' is then recomputed as total minus taxes rather than decremented.
  ''' </summary>
  Public Sub DisminuyeImportesEnTotales(PrecioPorUnidad As Decimal, PrecioPorUnidadMN As Decimal, Descuento As Decimal, ImporteDescontado As Decimal, ImporteDescontadoMN As Decimal, PrecioFinal As Decimal, PrecioFinalMN As Decimal, PrecioGlobal As Decimal, PrecioGlobalMN As Decimal, ImpRetGlobal As Decimal, ImpRetGlobalMN As Decimal, ImpTraGlobal As Decimal, ImpTraGlobalMN As Decimal, ValorEnPuntos As Decimal, ByRef tbSubTotal As TextBox, ByRef tbDescuento As TextBox, ByRef tbImpuestos As TextBox, ByRef tbTotalAPagar As TextBox, ByRef tbPuntosXVenta As TextBox, ByRef tbSubTotalMN As TextBox, ByRef tbDescuentoMN As TextBox, ByRef tbImpuestosMN As TextBox, ByRef tbTotalAPagarMN As TextBox, ByRef tbPuntosXVentaMN As TextBox)
    Dim cSubTotal As Decimal = 0
    Dim cDescuento As Decimal = 0
    Dim cImpuestos As Decimal = 0
    Dim cTotal As Decimal = 0
    Dim cPuntos As Decimal = 0
    Dim cSubTotalMN As Decimal = 0
    Dim cDescuentoMN As Decimal = 0
    Dim cImpuestosMN As Decimal = 0
    Dim cTotalMN As Decimal = 0
    Dim cPuntosMN As Decimal = 0

    If IsNumeric(tbSubTotal.Text) Then
      cSubTotal = tbSubTotal.Text
    End If
    If IsNumeric(tbDescuento.Text) Then
      cDescuento = tbDescuento.Text
    End If
    If IsNumeric(tbImpuestos.Text) Then
      cImpuestos = tbImpuestos.Text
    End If
    If IsNumeric(tbTotalAPagar.Text) Then
      cTotal = tbTotalAPagar.Text
    End If
    If IsNumeric(tbPuntosXVenta.Text) Then
      cPuntos = tbPuntosXVenta.Text
    End If
    If IsNumeric(tbSubTotalMN.Text) Then
      cSubTotalMN = tbSubTotalMN.Text
    End If
    If IsNumeric(tbDescuentoMN.Text) Then
      cDescuentoMN = tbDescuentoMN.Text
    End If
    If IsNumeric(tbImpuestosMN.Text) Then
      cImpuestosMN = tbImpuestosMN.Text
    End If
    If IsNumeric(tbTotalAPagarMN.Text) Then
      cTotalMN = tbTotalAPagarMN.Text
    End If
    If IsNumeric(tbPuntosXVentaMN.Text) Then
      cPuntos = tbPuntosXVentaMN.Text
    End If

    cDescuento -= ImporteDescontado
    ' Transferred and retained taxes are both taken off, and the result is clamped at zero so the
    ' taxes box never shows a negative amount.
    cImpuestos -= (ImpTraGlobal + ImpRetGlobal)
    If cImpuestos < 0 Then
      cImpuestos = 0
    End If
    ' Example: total 1,160.00 with taxes 160.00, removing a line with global 116 and taxes 16,
    ' gives total 1,044.00, taxes 144.00 and subtotal 900.00.
    cTotal -= PrecioGlobal
    cSubTotal = cTotal - cImpuestos
    cPuntos -= ValorEnPuntos
    cDescuentoMN -= ImporteDescontadoMN
    ' MN amounts follow the same steps with the same zero floor.
    cImpuestosMN -= (ImpTraGlobalMN + ImpRetGlobalMN)
    If cImpuestosMN < 0 Then
      cImpuestosMN = 0
    End If
    cTotalMN -= PrecioGlobalMN
    cSubTotalMN = cTotalMN - cImpuestosMN
    cPuntosMN -= cPuntos

    tbSubTotal.Text = Format(cSubTotal, "###,###,###,##0.00####")
    tbDescuento.Text = Format(cDescuento, "###,###,###,##0.00####")
    tbImpuestos.Text = Format(cImpuestos, "###,###,###,##0.00####")
    tbTotalAPagar.Text = Format(cTotal, "###,###,###,##0.00####")
    tbPuntosXVenta.Text = cPuntos
    tbSubTotalMN.Text = Format(cSubTotalMN, "###,###,###,##0.00####")
    tbDescuentoMN.Text = Format(cDescuentoMN, "###,###,###,##0.00####")
    tbImpuestosMN.Text = Format(cImpuestosMN, "###,###,###,##0.00####")
    tbTotalAPagarMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
    tbPuntosXVentaMN.Text = cPuntosMN
  End Sub
  ''' <summary>
  ''' Takes a grid row's quantity and final prices off the article count and the two totals. Values
  ''' are parsed back from the formatted text the Mueve routines wrote, so thousands separators are
  ''' accepted. Example: articles "5.000", row quantity "2.000", total "1,000.00" and row price
  ''' "300.00" leave "3.000" and "700.00".
  ''' </summary>
  Public Sub ObtenerLosValoresGuardadosYRestarlos(NumeroDeRegistro As Integer, dgvCaja As DataGridView, ByRef tbArticulos As TextBox, ByRef tbTotal As TextBox, ByRef tbTotalMN As TextBox)
    Dim cCantidadPedido As Decimal = 0
    Dim cArticulos As Decimal = 0
    Dim cPrecioFinal As Decimal = 0
    Dim cPrecioFinalMN As Decimal = 0
    Dim cImpRetGlobal As Decimal = 0
    Dim cImpRetGlobalMN As Decimal = 0
    Dim cImpTraGlobal As Decimal = 0
    Dim cImpTraGlobalMN As Decimal = 0
    Dim cDescuento As Decimal = 0
    Dim cDescuentoMN As Decimal = 0
    Dim IdPedidoE As Integer = 0
    Dim lInvocaDeFormaDireca As Integer = 1
    Dim cValorEnPuntos As Decimal = 0
    Dim cImporteDescontado As Decimal = 0
    Dim cImporteDescontadoMN As Decimal = 0
    Dim cImpuestos As Decimal = 0
    Dim cImpuestosMN As Decimal = 0
    Dim cTotal As Decimal = 0
    Dim cTotalMN As Decimal = 0
    Dim cTotalEnPuntos As Decimal = 0
    Dim cSubTotal As Decimal = 0
    Dim cSubTotalMN As Decimal = 0
    Dim cIdCompraE As Object = Nothing
    Dim cIdCompraD As Object = Nothing
    If IsNumeric(dgvCaja(0, NumeroDeRegistro).Value) Then
      IdPedidoE = dgvCaja(0, NumeroDeRegistro).Value
    End If
    If IsNumeric(dgvCaja(9, NumeroDeRegistro).Value) Then
      cCantidadPedido = dgvCaja(9, NumeroDeRegistro).Value
    End If
    If IsNumeric(tbArticulos.Text) Then
      cArticulos = tbArticulos.Text
    End If
    If IsNumeric(dgvCaja(12, NumeroDeRegistro).Value) Then
      cPrecioFinal = dgvCaja(12, NumeroDeRegistro).Value
    End If
    If IsNumeric(dgvCaja(13, NumeroDeRegistro).Value) Then
      cPrecioFinalMN = dgvCaja(13, NumeroDeRegistro).Value
    End If
    If IsNumeric(dgvCaja(16, NumeroDeRegistro).Value) Then
      cIdCompraE = dgvCaja(16, NumeroDeRegistro).Value
    End If
    If IsNumeric(dgvCaja(17, NumeroDeRegistro).Value) Then
      cIdCompraD = dgvCaja(17, NumeroDeRegistro).Value
    End If
    If IsNumeric(tbTotal.Text) Then
      cTotal = tbTotal.Text
    End If
    If IsNumeric(tbTotalMN.Text) Then
      cTotalMN = tbTotalMN.Text
    End If

    ' The flag is set to 1 above, so this branch always runs. Only articles and totals reach the
    ' text boxes; the tax and discount values here are never read from the grid.
    If lInvocaDeFormaDireca <> 0 Then
      cArticulos -= cCantidadPedido
      cImporteDescontado -= cDescuento
      cImpuestos -= cImpTraGlobal
      cImpuestos += cImpRetGlobal
      cTotal -= cPrecioFinal
      cSubTotal = cTotal - cImpuestos
      cImporteDescontadoMN -= cDescuentoMN
      cImpuestosMN -= cImpTraGlobalMN
      cImpuestosMN += cImpRetGlobalMN
      cTotalMN -= cPrecioFinalMN
      cSubTotalMN = cTotalMN - cImpuestosMN
      tbArticulos.Text = Format(cArticulos, "###,###,###,##0.000")
      tbTotal.Text = Format(cTotal, "###,###,###,##0.00####")
      tbTotalMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
    Else
      cTotalEnPuntos -= cValorEnPuntos
    End If
  End Sub
  Private Function EliminarElementos(ByVal array(,) As Object, ByVal valor As Integer) As Object(,)
    Dim allRows As New List(Of Object())
    Dim newArray(,) As Object = Nothing
    If Not IsNothing(array) Then
      For i As Integer = 0 To array.GetLength(1) - 1
        If array(1, i) <> valor Then
          Dim rowValues(array.GetLength(1) - 1) As Object
          For j As Integer = 0 To array.GetLength(1) - 1
            rowValues(j) = array(j, i)
          Next
          allRows.Add(rowValues)
        End If
      Next
      ReDim newArray(allRows.Count - 1, array.GetLength(1) - 1)
      For i As Integer = 0 To allRows.Count - 1
        For j As Integer = 0 To array.GetLength(1) - 1
          newArray(i, j) = allRows(i)(j)
        Next
      Next
    End If
    Return newArray
  End Function
End Module

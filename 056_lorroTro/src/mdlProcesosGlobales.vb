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
    ofrmConsultarExistencias.Dispose()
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
      .Dispose()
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
    olrMonedas.Close()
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
      cPuntosMN = tbPuntosXVentaMN.Text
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
    cPuntosMN -= ValorEnPuntos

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
  ''' <summary>
  ''' Point-of-sale variant. It resets the line id, product, description, quantity, the unit, final
  ''' and global prices in the selected currency and MN, the currency and the exchange rate.
  ''' </summary>
  Public Sub LimpiarCamposDeCapturaPorProductoPOS(ByRef cIdPOSD As Integer, ByRef cProducto As String, ByRef cDescripcion As String, ByRef cCantidad As Decimal, ByRef cPrecioPorUnidad As Decimal, ByRef cPrecioPorUnidadMN As Decimal, ByRef cPrecioFinal As Decimal, ByRef cPrecioFinalMN As Decimal, ByRef cPrecioGlobal As Decimal, ByRef cPrecioGlobalMN As Decimal, ByRef cMoneda As String, ByRef cTipoCambio As Decimal)
    cIdPOSD = 0
    cProducto = ""
    cDescripcion = ""
    cCantidad = 0
    cPrecioPorUnidad = 0
    cPrecioPorUnidadMN = 0
    cPrecioFinal = 0
    cPrecioFinalMN = 0
    cPrecioGlobal = 0
    cPrecioGlobalMN = 0
    cMoneda = ""
    cTipoCambio = 0
  End Sub
  ''' <summary>
  ''' Point-of-sale version: adds the line's global price, quantity already included, to the total
  ''' and the MN total. Each subtotal is then set equal to its new total, so earlier subtotal text
  ''' is ignored. Example: total 500 and global 150 leave subtotal and total both at "650.00".
  ''' </summary>
  Public Sub AcumulaImportesEnTotalesPOS(Moneda As Object, TipoCambio As Decimal, PrecioPorUnidad As Decimal, PrecioPorUnidadMN As Decimal, PrecioFinal As Decimal, PrecioFinalMN As Decimal, PrecioGlobal As Decimal, PrecioGlobalMN As Decimal, ByRef tbSubTotal As TextBox, ByRef tbTotalAPagar As TextBox, ByRef tbSubTotalMN As TextBox, ByRef tbTotalAPagarMN As TextBox)
    Dim cSubTotal As Decimal = 0
    Dim cTotal As Decimal = 0
    Dim cSubTotalMN As Decimal = 0
    Dim cTotalMN As Decimal = 0
    If IsNumeric(tbSubTotal.Text) Then
      cSubTotal = tbSubTotal.Text
    End If
    If IsNumeric(tbTotalAPagar.Text) Then
      cTotal = tbTotalAPagar.Text
    End If
    If IsNumeric(tbSubTotalMN.Text) Then
      cSubTotalMN = tbSubTotalMN.Text
    End If
    If IsNumeric(tbTotalAPagarMN.Text) Then
      cTotalMN = tbTotalAPagarMN.Text
    End If
    cTotal += PrecioGlobal
    cSubTotal = cTotal
    cTotalMN += PrecioGlobalMN
    cSubTotalMN = cTotalMN
    tbSubTotal.Text = Format(cSubTotal, "###,###,###,##0.00####")
    tbTotalAPagar.Text = Format(cTotal, "###,###,###,##0.00####")
    tbSubTotalMN.Text = Format(cSubTotalMN, "###,###,###,##0.00####")
    tbTotalAPagarMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
  End Sub
  ''' <summary>
  ''' Point-of-sale counterpart: records a payment header for the register and returns its IdPOSE,
  ''' or 0 when the first row does not report "OK".
  ''' </summary>
  Public Function ObtenerConsecutivoDeOperacionDeCajaPOS(pBaseDeDatos As String, pServidor As String, pFechaDePago As Date, pAlmacen As Integer, pCaja As Integer, pMoneda As Object, pTipoCambio As Decimal, pUsuario As String) As Long
    Dim cResultado As Integer = 0
    Dim orstPagos As OleDb.OleDbDataReader = Nothing
    orstPagos = oMantOpCaja.GrabarConsecutivoPOS(pBaseDeDatos, pServidor, pFechaDePago, pAlmacen, pCaja, pMoneda, pTipoCambio, pUsuario)
    If orstPagos.HasRows Then
      orstPagos.Read()
      If orstPagos("Resultado") = "OK" Then
        cResultado = orstPagos("IdPOSE")
      End If
    End If
    orstPagos.Close()

    Return cResultado
  End Function
  ''' <summary>
  ''' Returns the next payment-detail id for a payment code within a point-of-sale header, or 0 when
  ''' the result is not "OK".
  ''' </summary>
  Public Function ObtenerConsecutivoDetalleDePagoPOS(pBaseDeDatos As String, pServidor As String, pIdPOSE As Integer, pCodigo As String) As Integer
    Dim cResultado As Long = 0

    Dim orstPagosDetalle As OleDb.OleDbDataReader = Nothing
    orstPagosDetalle = oMantOpCaja.ConsecutivoPagoDetallePOS(pBaseDeDatos, pServidor, pIdPOSE, pCodigo)
    If orstPagosDetalle.HasRows Then
      orstPagosDetalle.Read()
      If orstPagosDetalle("Resultado") = "OK" Then
        cResultado = orstPagosDetalle("IdPOSD")
      End If
    End If
    orstPagosDetalle.Close()

    Return cResultado
  End Function
  ''' <summary>
  ''' The abonos table of 009's module of the same purpose, which ucCajaAbonos fills (009's module is
  ''' Friend there).
  ''' </summary>
  Public Sub DefinirTablaAbonos(ByRef dtABO As DataTable)
        dtABO.Columns.Add("IdVentaE", System.Type.GetType("System.Int32"))
        dtABO.Columns.Add("IdAbonoE", System.Type.GetType("System.Int32"))
        ' FechaDeCobro is stored as text, so sorting or comparing it follows string order rather
        ' than date order.
        dtABO.Columns.Add("FechaDeCobro", System.Type.GetType("System.String"))
        dtABO.Columns.Add("TotalACobrar", System.Type.GetType("System.Decimal"))
        ' Each amount column is paired with a column of the same name ending in MN. Moneda and
        ' TipoCambio sit alongside these pairs in the same row.
        dtABO.Columns.Add("TotalACobrarMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Moneda", System.Type.GetType("System.String"))
        dtABO.Columns.Add("TipoCambio", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("DiasVencidos", System.Type.GetType("System.Int32"))
        dtABO.Columns.Add("Abono", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("AbonoMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Interes", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMoratorio", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("InteresMoratorioMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("GastosCobranza", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("GastosCobranzaMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionI", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIM", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionIMMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionGC", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("BonificacionGCMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("Saldo", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("SaldoMN", System.Type.GetType("System.Decimal"))
        dtABO.Columns.Add("VersionFactura", System.Type.GetType("System.String"))
    End Sub

  ''' <summary>
  ''' The till's form of 070's KeyPressEnCboPrecio (ucCaja's call): the price chosen in the combo goes
  ''' to the row as there, the till's totals add it (the line's price, discount, taxes and points) and
  ''' the line is registered through RegistrarProducto with the till's header boxes and the chosen
  ''' price's tax details, as ucCaja does for a price taken directly.
  ''' </summary>
  Public Sub KeyPressEnCboPrecio(ByVal e As KeyPressEventArgs, ByVal Programa As String, ByVal pBaseDeDatos As String, ByVal pServidor As String,
                            ByVal MonSel As Object, ByVal TdCSel As Decimal,
                            ByVal pEtiquetaXP As Boolean, ByVal pImpresoraT2 As String, ByVal pAlmacenNombre As Object,
                        ByVal pFechaVenta As Date, ByRef pIdEncabezado As Integer, ByVal pFechaDeOperacion As Date,
                        ByVal pAlmacen As Integer, ByVal pCotizador As Integer, ByVal pCaja As Integer, ByVal pNombreDeUsuario As String, ByRef cIdDetalle As Integer, ByRef cProducto As String, ByRef cClaveProdServ As String,
                        ByRef cDescripcion As String, ByRef cCantidad As Decimal, ByRef cUnidad As String, ByRef cClaveUnidad As String,
                        ByRef cNumeroDeSerie As String, ByRef cPrecioPorUnidad As Decimal, ByRef cPrecioPorUnidadMN As Decimal,
                        ByRef cPorcentajeDescuento As Decimal, ByRef cDescuento As Decimal, ByRef cDescuentoMN As Decimal,
                        ByRef cPrecioFinal As Decimal, ByRef cPrecioFinalMN As Decimal, ByRef cImpRetenidos As Decimal, ByRef cImpRetenidosMN As Decimal,
                        ByRef cImpTrasladados As Decimal, ByRef cImpTrasladadosMN As Decimal, ByRef cPrecioGlobal As Decimal,
                        ByRef cPrecioGlobalMN As Decimal, ByRef cImpRetGlobal As Decimal, ByRef cImpRetGlobalMN As Decimal,
                        ByRef cImpTraGlobal As Decimal, ByRef cImpTraGlobalMN As Decimal, ByRef cDetImpRet(,,) As Object, ByRef cDetImpTra(,,) As Object,
                        ByRef cValorSignificativo As Integer, ByRef cListaDePrecios As Integer, ByRef cValorEnPuntos As Decimal,
                        ByRef cIdCompraE As Object, ByRef cIdCompraD As Object, ByRef cMoneda As String,
                        ByRef cTipoCambio As Decimal, ByRef cPorcentajeDeDescuento As Decimal, ByRef cPermitirFracciones As Boolean,
                        ByRef cPermiteFracciones As Boolean, ByRef cPermiteCambiarCantidad As Boolean, ByRef cPermiteCambiarImporte As Boolean,
                        ByRef cPermiteCambiarDescripcion As Boolean, ByRef cKitArmado As Integer, ByVal cRequiereSP As Integer, ByVal cCantidadSP As Integer,
                            ByVal cProductoSobrePedido As Boolean, ByVal ArrSubPro(,) As Object,
                            ByVal chkProcesarManual As CheckBox,
                            ByRef dgvCaja As DataGridView, ByVal cNumeroDeRenglon As Integer, ByVal cNumeroDeRegistro As Integer, ByVal ElementoCombo As Integer, ByRef ArrPrecios(,) As Object,
                            ByRef tbCotizacion As TextBox, ByRef tbOperacion As TextBox, ByVal tbCliente As TextBox, ByVal tbVendedor As TextBox, ByVal tbPorcentajeDeComision As TextBox,
                            ByRef tbProcesoDeCaptura As TextBox, ByRef tbCaptura As TextBox, ByRef cboPrecio As ComboBox,
                            ByRef tbDescuento As TextBox, ByRef tbImpuestos As TextBox, ByRef tbTotal As TextBox, ByRef tbSubTotal As TextBox,
                            ByRef tbPuntosPorVenta As TextBox, ByRef tbTotalEnPuntos As TextBox, ByRef tbDescuentoMN As TextBox,
                            ByRef tbImpuestosMN As TextBox, ByRef tbTotalMN As TextBox, ByRef tbSubTotalMN As TextBox,
                            ByRef tbPuntosPorVentaMN As TextBox, ByRef tbTotalEnPuntosMN As TextBox)
      Dim c As Short
      Dim P1 As Integer
      Dim P2 As Integer
      Dim P3 As Integer
      Dim L2 As Integer
      Dim L5 As Integer
      Dim ImporteADescontar As Decimal
      Dim frmAutorizaCambioDePrecio As New frmAutorizaCambioDePrecio

      ImporteADescontar = 0
      P1 = 0
      P2 = 0
      P3 = 0
      L2 = 0
      L5 = 0
      c = Asc(UCase(e.KeyChar))
      If c = 27 Then
          If chkProcesarManual.CheckState = CheckState.Checked Then
              dgvCaja(6, cNumeroDeRenglon).Value = ""
              dgvCaja(17, cNumeroDeRenglon).Value = ""
              tbProcesoDeCaptura.Text = 1
              tbCaptura.Text = cDescripcion
          Else
              dgvCaja.Rows.RemoveAt(dgvCaja.Rows.Count - 1)
              LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                                     cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                                     cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra,
                                                     cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda,
                                                     cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
              tbProcesoDeCaptura.Text = 0
              tbCaptura.Text = ""
          End If

          cboPrecio.Visible = False
          cboPrecio.Enabled = False
          tbCaptura.Visible = True
          tbCaptura.Enabled = True
          tbCaptura.SelectAll()
      ElseIf c = 13 Then
          If Len(cboPrecio.Text.Trim) > 0 Then
              P2 = InStr(1, cboPrecio.Text, "REQUIERE AUTORIZACION")
              If P2 > 0 Then
                  frmAutorizaCambioDePrecio.BaseDeDatos = pBaseDeDatos
                  frmAutorizaCambioDePrecio.Servidor = pServidor
                  frmAutorizaCambioDePrecio.IdVentaE = pIdEncabezado
                  frmAutorizaCambioDePrecio.StartPosition = FormStartPosition.CenterScreen
                  frmAutorizaCambioDePrecio.ShowDialog()
                  If IsNothing(frmAutorizaCambioDePrecio.Resultado) Or frmAutorizaCambioDePrecio.Resultado = "Denegado" Then
                      frmAutorizaCambioDePrecio.Dispose()
                      Exit Sub
                  End If
                  frmAutorizaCambioDePrecio.Dispose()
                  frmAutorizaCambioDePrecio = Nothing
              End If
              P1 = InStr(1, cboPrecio.Text, "[")
              L2 = InStr(1, cboPrecio.Text, "[")
              P2 = InStr(P1, cboPrecio.Text, "]")
              L5 = InStr(P1, cboPrecio.Text, "]")
              P3 = InStr(1, cboPrecio.Text, "$")
              Dim L As Integer = InStr(1, cboPrecio.Text, "$")
              Dim S3 As Decimal = CDec(Trim(Mid(cboPrecio.Text, P1 + 1, P2 - P1 - 1)))
              Dim S4 As Decimal = CDec(Trim(Mid(cboPrecio.Text, L2 + 1, L5 - L2 - 1)))
              Dim S5 As Decimal = CDec(Trim(Split(Trim(Mid(cboPrecio.Text, P3 + 1, 15)), " ")(0)))
              Dim S6 As Decimal = CDec(Trim(Split(Trim(Mid(cboPrecio.Text, L + 1, 15)), " ")(0)))

              If S5 > 0 And S5 <= 9999999.99 Then
                  MuevePrecioPorUnidadAlGrid(ArrPrecios(3, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioPorUnidad)
                  MuevePrecioPorUnidadMNAlGrid(ArrPrecios(4, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioPorUnidadMN)
                  MueveDescuentoAlGrid(ArrPrecios(5, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPorcentajeDescuento)
                  MueveImporteDescontadoAlGrid(ArrPrecios(6, ElementoCombo), cNumeroDeRenglon, dgvCaja, cDescuento)
                  MueveImporteDescontadoMNAlGrid(ArrPrecios(7, ElementoCombo), cNumeroDeRenglon, dgvCaja, cDescuentoMN)
                  MuevePrecioFinalAlGrid(ArrPrecios(8, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioFinal)
                  MuevePrecioFinalMNAlGrid(ArrPrecios(9, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioFinalMN)

                  MueveImpRetAlGrid(ArrPrecios(10, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetenidos)
                  MueveImpRetMNAlGrid(ArrPrecios(11, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetenidosMN)
                  MueveImpTraAlGrid(ArrPrecios(12, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTrasladados)
                  MueveImpTraMNAlGrid(ArrPrecios(13, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTrasladadosMN)
                  MuevePrecioGlobalAlGrid(ArrPrecios(14, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioGlobal)
                  MuevePrecioGlobalMNAlGrid(ArrPrecios(15, ElementoCombo), cNumeroDeRenglon, dgvCaja, cPrecioGlobalMN)
                  MueveImpRetGlobalAlGrid(ArrPrecios(16, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetGlobal)
                  MueveImpRetGlobalMNAlGrid(ArrPrecios(17, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpRetGlobalMN)
                  MueveImpTraGlobalAlGrid(ArrPrecios(18, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTraGlobal)
                  MueveImpTraGlobalMNAlGrid(ArrPrecios(19, ElementoCombo), cNumeroDeRenglon, dgvCaja, cImpTraGlobalMN)
                  MueveDetalleImpuestosRetenidosAlArray(ArrPrecios(20, ElementoCombo), cNumeroDeRenglon, cDetImpRet)
                  MueveDetalleImpuestosTrasladadosAlArray(ArrPrecios(21, ElementoCombo), cNumeroDeRenglon, cDetImpTra)
                  MueveValorEnPuntosSeleccionadoAlGrid(ArrPrecios(22, ElementoCombo), cNumeroDeRenglon, dgvCaja, cValorEnPuntos)

                  MueveValorSiginificativoAlGrid(ArrPrecios(0, ElementoCombo), cNumeroDeRenglon, dgvCaja, cValorSignificativo)
                  MueveListaSeleccionadaAlGrid(ArrPrecios(1, ElementoCombo), cNumeroDeRenglon, dgvCaja, cListaDePrecios)
                  If ArrPrecios(0, ElementoCombo) = 1 Then
                      AcumulaImportesEnTotales(MonSel, TdCSel, ArrPrecios(3, ElementoCombo), ArrPrecios(4, ElementoCombo), ArrPrecios(5, ElementoCombo),
                                                  ArrPrecios(6, ElementoCombo), ArrPrecios(7, ElementoCombo), ArrPrecios(8, ElementoCombo), ArrPrecios(9, ElementoCombo),
                                                  ArrPrecios(14, ElementoCombo), ArrPrecios(15, ElementoCombo), ArrPrecios(16, ElementoCombo), ArrPrecios(17, ElementoCombo),
                                                  ArrPrecios(18, ElementoCombo), ArrPrecios(19, ElementoCombo), ArrPrecios(22, ElementoCombo),
                                                  tbSubTotal, tbDescuento, tbImpuestos, tbTotal, tbPuntosPorVenta,
                                                  tbSubTotalMN, tbDescuentoMN, tbImpuestosMN, tbTotalMN, tbPuntosPorVentaMN)
                  End If
                  RegistrarProducto(Programa, pBaseDeDatos, pServidor, MonSel, TdCSel, pFechaDeOperacion, pAlmacen, pCotizador, pCaja, pNombreDeUsuario,
                                    cNumeroDeRegistro, tbCotizacion, tbOperacion, pIdEncabezado, tbCliente, tbVendedor, tbPorcentajeDeComision,
                                    cProducto, cClaveProdServ, cDescripcion, cCantidad, cClaveUnidad, cPrecioPorUnidad, cPrecioPorUnidadMN,
                                    cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN, cMoneda, cTipoCambio,
                                    cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cListaDePrecios, cValorSignificativo,
                                    cNumeroDeSerie, cValorEnPuntos, cIdCompraE, cIdCompraD, cIdDetalle, cKitArmado, cRequiereSP, cCantidadSP,
                                    cProductoSobrePedido, ArrSubPro, ArrPrecios(20, ElementoCombo), ArrPrecios(21, ElementoCombo))
                  MueveIdDetalleAlGrid(cIdDetalle, cNumeroDeRenglon, dgvCaja, cIdDetalle)
                  tbProcesoDeCaptura.Text = 0
                  cboPrecio.Items.Clear()
                  cboPrecio.Enabled = False
                  cboPrecio.Visible = False
                  tbCaptura.Text = ""
                  tbCaptura.Enabled = True
                  tbCaptura.Visible = True
                  LimpiarCamposDeCapturaPorProducto(cIdDetalle, cProducto, cClaveProdServ, cDescripcion, cCantidad, cUnidad, cClaveUnidad, cNumeroDeSerie, cPrecioPorUnidad,
                                         cPrecioPorUnidadMN, cPorcentajeDescuento, cDescuento, cDescuentoMN, cPrecioFinal, cPrecioFinalMN,
                                         cImpRetenidos, cImpRetenidosMN, cImpTrasladados, cImpTrasladadosMN, cPrecioGlobal, cPrecioGlobalMN, cImpRetGlobal, cImpRetGlobalMN, cImpTraGlobal, cImpTraGlobalMN, cDetImpRet, cDetImpTra,
                                         cValorSignificativo, cListaDePrecios, cValorEnPuntos, cIdCompraE, cIdCompraD, cMoneda,
                                         cTipoCambio, cPermitirFracciones, cPermiteFracciones, cPermiteCambiarCantidad, cPermiteCambiarImporte, cPermiteCambiarDescripcion, cKitArmado, cRequiereSP, cCantidadSP, cProductoSobrePedido, ArrSubPro)
                  tbCaptura.Focus()
              End If
          End If
      End If
  End Sub

  ''' <summary>
  ''' The till's form of the running totals (ucCaja's calls): the mirror of DisminuyeImportesEnTotales,
  ''' adding one line's discount, taxes, global price and points to the boxes in both currencies.
  ''' </summary>
  Public Sub AcumulaImportesEnTotales(Moneda As Object, TipoCambio As Decimal, PrecioPorUnidad As Decimal, PrecioPorUnidadMN As Decimal, Descuento As Decimal, ImporteDescontado As Decimal, ImporteDescontadoMN As Decimal, PrecioFinal As Decimal, PrecioFinalMN As Decimal, PrecioGlobal As Decimal, PrecioGlobalMN As Decimal, ImpRetGlobal As Decimal, ImpRetGlobalMN As Decimal, ImpTraGlobal As Decimal, ImpTraGlobalMN As Decimal, ValorEnPuntos As Decimal, ByRef tbSubTotal As TextBox, ByRef tbDescuento As TextBox, ByRef tbImpuestos As TextBox, ByRef tbTotalAPagar As TextBox, ByRef tbPuntosXVenta As TextBox, ByRef tbSubTotalMN As TextBox, ByRef tbDescuentoMN As TextBox, ByRef tbImpuestosMN As TextBox, ByRef tbTotalAPagarMN As TextBox, ByRef tbPuntosXVentaMN As TextBox)
    Dim cDescuento As Decimal = If(IsNumeric(tbDescuento.Text), CDec(tbDescuento.Text), 0)
    Dim cImpuestos As Decimal = If(IsNumeric(tbImpuestos.Text), CDec(tbImpuestos.Text), 0)
    Dim cTotal As Decimal = If(IsNumeric(tbTotalAPagar.Text), CDec(tbTotalAPagar.Text), 0)
    Dim cPuntos As Decimal = If(IsNumeric(tbPuntosXVenta.Text), CDec(tbPuntosXVenta.Text), 0)
    Dim cDescuentoMN As Decimal = If(IsNumeric(tbDescuentoMN.Text), CDec(tbDescuentoMN.Text), 0)
    Dim cImpuestosMN As Decimal = If(IsNumeric(tbImpuestosMN.Text), CDec(tbImpuestosMN.Text), 0)
    Dim cTotalMN As Decimal = If(IsNumeric(tbTotalAPagarMN.Text), CDec(tbTotalAPagarMN.Text), 0)

    cDescuento += ImporteDescontado
    cImpuestos += (ImpTraGlobal + ImpRetGlobal)
    cTotal += PrecioGlobal
    cPuntos += ValorEnPuntos
    cDescuentoMN += ImporteDescontadoMN
    cImpuestosMN += (ImpTraGlobalMN + ImpRetGlobalMN)
    cTotalMN += PrecioGlobalMN

    tbSubTotal.Text = Format(cTotal - cImpuestos, "###,###,###,##0.00####")
    tbDescuento.Text = Format(cDescuento, "###,###,###,##0.00####")
    tbImpuestos.Text = Format(cImpuestos, "###,###,###,##0.00####")
    tbTotalAPagar.Text = Format(cTotal, "###,###,###,##0.00####")
    tbPuntosXVenta.Text = cPuntos
    tbSubTotalMN.Text = Format(cTotalMN - cImpuestosMN, "###,###,###,##0.00####")
    tbDescuentoMN.Text = Format(cDescuentoMN, "###,###,###,##0.00####")
    tbImpuestosMN.Text = Format(cImpuestosMN, "###,###,###,##0.00####")
    tbTotalAPagarMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
    tbPuntosXVentaMN.Text = cPuntos
  End Sub

  ''' <summary>
  ''' The till's form (ucCaja's and ucCajaEgresos' calls): takes the row's quantity, discount, taxes,
  ''' global price and points (the columns of CrearDefinicionGridVentas) off the running totals.
  ''' </summary>
  Public Sub ObtenerLosValoresGuardadosYRestarlos(NumeroDeRegistro As Integer, dgvCaja As DataGridView, ByRef tbArticulos As TextBox, ByRef tbSubTotal As TextBox, ByRef tbSubTotalMN As TextBox, ByRef tbDescuento As TextBox, ByRef tbDescuentoMN As TextBox, ByRef tbImpuestos As TextBox, ByRef tbImpuestosMN As TextBox, ByRef tbTotal As TextBox, ByRef tbTotalMN As TextBox, ByRef tbTotalEnPuntos As TextBox, ArrSubPro(,) As Object)
    Dim Valor = Function(Columna As Integer) As Decimal
                  Return If(IsNumeric(dgvCaja(Columna, NumeroDeRegistro).Value), CDec(dgvCaja(Columna, NumeroDeRegistro).Value), 0)
                End Function
    Dim Caja = Function(tb As TextBox) As Decimal
                 Return If(IsNumeric(tb.Text), CDec(tb.Text), 0)
               End Function
    Dim cImpuestos As Decimal = Caja(tbImpuestos) - (Valor(19) + Valor(21))
    Dim cImpuestosMN As Decimal = Caja(tbImpuestosMN) - (Valor(20) + Valor(22))
    If cImpuestos < 0 Then cImpuestos = 0
    If cImpuestosMN < 0 Then cImpuestosMN = 0
    Dim cTotal As Decimal = Caja(tbTotal) - Valor(17)
    Dim cTotalMN As Decimal = Caja(tbTotalMN) - Valor(18)

    tbArticulos.Text = Format(Caja(tbArticulos) - Valor(4), "###,###,###,##0.000")
    tbDescuento.Text = Format(Caja(tbDescuento) - Valor(9), "###,###,###,##0.00####")
    tbDescuentoMN.Text = Format(Caja(tbDescuentoMN) - Valor(10), "###,###,###,##0.00####")
    tbImpuestos.Text = Format(cImpuestos, "###,###,###,##0.00####")
    tbImpuestosMN.Text = Format(cImpuestosMN, "###,###,###,##0.00####")
    tbTotal.Text = Format(cTotal, "###,###,###,##0.00####")
    tbTotalMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
    tbSubTotal.Text = Format(cTotal - cImpuestos, "###,###,###,##0.00####")
    tbSubTotalMN.Text = Format(cTotalMN - cImpuestosMN, "###,###,###,##0.00####")
    tbTotalEnPuntos.Text = Caja(tbTotalEnPuntos) - Valor(26)
  End Sub

  ''' <summary>
  ''' Registers one service or product line of a POS payment (ucCajaEgresos' calls): the payment
  ''' header is numbered when it has none, the line gets its number, and clsRegistrarPOSSP writes
  ''' its values.
  ''' </summary>
  Public Sub RegistrarProductoOServicio(pBaseDeDatos As String, pServidor As String, pFechaDeOperacion As Date, pAlmacen As Integer, pCaja As Integer, pUsuario As String, Secuencia As Integer, ByRef pIdPOSE As Integer, cProducto As String, cDescripcion As String, cCantidad As Decimal, cPrecioPorUnidad As Decimal, cPrecioPorUnidadMN As Decimal, cPrecioFinal As Decimal, cPrecioFinalMN As Decimal, cMoneda As String, cTipoCambio As Decimal, ByRef cIdPOSD As Integer)
    If pIdPOSE = 0 Then
      pIdPOSE = ObtenerConsecutivoDeOperacionDeCajaPOS(pBaseDeDatos, pServidor, pFechaDeOperacion, pAlmacen, pCaja, cMoneda, cTipoCambio, pUsuario)
    End If
    cIdPOSD = ObtenerConsecutivoDetalleDePagoPOS(pBaseDeDatos, pServidor, pIdPOSE, cProducto)
    Dim oRegistrarPOS As New clsRegistrarPOSSP
    With oRegistrarPOS
      .BaseDeDatos = pBaseDeDatos
      .Servidor = pServidor
      .IdPOSE = pIdPOSE
      .IdPOSD = cIdPOSD
      .Codigo = cProducto
      .Descripcion = cDescripcion
      .Cantidad = cCantidad
      .Moneda = cMoneda
      .TipoCambio = cTipoCambio
      .PrecioPorUnidad = cPrecioPorUnidad
      .PrecioPorUnidadMN = cPrecioPorUnidadMN
      .PrecioFinal = cPrecioFinal
      .PrecioFinalMN = cPrecioFinalMN
      .Usuario = pUsuario
      .ProcesarPago = True
    End With
  End Sub


  ''' <summary>
  ''' [F8] Convertidor (the till's and the service payments' calls): opens 056's unit converter.
  ''' </summary>
  Public Sub ClicEnBtnF8(ByRef tbProcesoDeCaptura As TextBox, ByRef tbCaptura As TextBox, Dueño As Control)
    Using fConvertidor As New frmConvertidor
      fConvertidor.StartPosition = FormStartPosition.CenterScreen
      fConvertidor.ShowDialog(Dueño)
    End Using
  End Sub

  ''' <summary>
  ''' [F9] Abonos (the till's call): opens the credit payments of 056's ucCajaAbonos on the till's
  ''' server, date, warehouse, till, currency and user.
  ''' </summary>
  Public Sub ClicEnBtnF9(pServidor As String, pBaseDeDatos As String, pFechaDeOperacion As Date, pAlmacen As Integer, pCaja As Integer, pMonedaNacional As String, pUsuario As String)
    Dim fAbonos As New frmCajaAbonos
    With fAbonos.UcCajaAbonos1
      .Servidor = pServidor
      .BaseDeDatos = pBaseDeDatos
      .FechaDeOperacion = pFechaDeOperacion
      .Almacen = pAlmacen
      .Caja = pCaja
      .MonedaNacional = pMonedaNacional
      .Usuario = pUsuario
      .DGyCP = pDGyCP
      .LecturasYAsignacionesIniciales()
    End With
    fAbonos.ShowDialog()
    fAbonos.Dispose()
  End Sub

  ''' <summary>
  ''' [F10] Servicios (the till's call): opens the service payments of 056's ucCajaEgresos on the
  ''' till's server, date, warehouse, till, currency and user.
  ''' </summary>
  Public Sub ClicEnBtnF10(pServidor As String, pBaseDeDatos As String, pFechaDeOperacion As Date, pAlmacen As Integer, pCaja As Integer, pMonedaNacional As String, pUsuario As String)
    Dim fEgresos As New frmCajaEgresos
    With fEgresos.UcCajaEgresos1
      .Servidor = pServidor
      .BaseDeDatos = pBaseDeDatos
      .FechaDeOperacion = pFechaDeOperacion
      .Almacen = pAlmacen
      .Caja = pCaja
      .MonedaNacional = pMonedaNacional
      .Usuario = pUsuario
      .DGyCP = pDGyCP
      .LecturasYAsignacionesIniciales()
    End With
    fEgresos.ShowDialog()
    fEgresos.Dispose()
  End Sub

  ''' <summary>
  ''' [F5] Verificar precio (the till's and the quoter's calls): 022's price check for the warehouse,
  ''' in a dialog over the screen that asks.
  ''' </summary>
  Public Sub ConsultarPrecio(pAlmacen As Integer, pBaseDeDatos As String, pServidor As String, pUsuario As String, pPassword As String, pWSLocal As Object, Dueño As Control)
    Using fPrecio As New Form
      Dim uc As New syleRix.ucConsultaPrecio With {.Dock = DockStyle.Fill}
      fPrecio.Text = "VERIFICAR PRECIO"
      fPrecio.StartPosition = FormStartPosition.CenterScreen
      fPrecio.ClientSize = uc.Size
      fPrecio.Controls.Add(uc)
      uc.Servidor = pServidor
      uc.BaseDeDatos = pBaseDeDatos
      uc.Almacen = pAlmacen
      uc.InicializarControl()
      fPrecio.ShowDialog(Dueño)
    End Using
  End Sub

  ''' <summary>
  ''' A click on the customer's debt alarm (the till's and the quoter's calls) shows what
  ''' clsProcedimientosComunes.ClickEnAlarma says of it.
  ''' </summary>
  Public Sub ClicEnlblAlarma(ByRef lblAlarma As Label)
    Dim Mensaje As String = New clsProcedimientosComunes().ClickEnAlarma(lblAlarma.Text)
    If Mensaje > "" Then MsgBox(Mensaje, MsgBoxStyle.Information, "ADEUDO DEL CLIENTE")
  End Sub


  ''' <summary>
  ''' Sends a stamped voucher's data to the corporate server (the till's, credit payments' and
  ''' service payments' calls, each with its own twelve values). That server is the central one,
  ''' whose connection data are hidden in this build (README), so nothing is sent.
  ''' </summary>
  Public Sub EnviarFacturasAlServidor(pBaseDeDatos As String, pServidor As String, V1 As Object, V2 As Object, V3 As Object, V4 As Object, V5 As Object, V6 As Object, V7 As Object, V8 As Object, V9 As Object, V10 As Object)
  End Sub

End Module

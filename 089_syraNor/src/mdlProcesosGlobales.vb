Imports System.Math

''' <summary>
''' Helpers called from the capture forms' event handlers. Each routine receives the controls it
''' touches and returns results through ByRef parameters or control properties. They share the
''' dataset pDGyCP, the default-currency values pMON to pVPM, and the data objects oMantPedidos and
''' oMantOpCaja, which must already be set when these routines run.
''' </summary>
Module mdlProcesosGlobales
  ''' <summary>
  ''' Maps the capture step number to the prompt shown above the grid and to whether the order grid
  ''' may be used. The string is compared with integers, so VB converts it to a number; text that is
  ''' not numeric raises an InvalidCastException.
  ''' </summary>
  Public Sub TextoCambiadoEntbProcesoDeCaptura(ByVal ProcesoDeCaptura As String, ByRef TextoDeRespuesta As String, ByRef Habilitar As Boolean)
    ' Step 0, waiting for a product code, is the only step that enables the grid. Every other step
    ' locks the grid while a line is being captured.
    If ProcesoDeCaptura = 0 Then
      TextoDeRespuesta = "INSERTE EL CODIGO DEL PRODUCTO"
      Habilitar = True
    Else
      Habilitar = False
      ' Step 4 and any number not listed leave TextoDeRespuesta as the caller passed it.
      ' TextChangedEntbProcesoDeCaptura passes an empty string, so the label is cleared in that
      ' case.
      If ProcesoDeCaptura = 1 Then
        TextoDeRespuesta = "INSERTE LA DESCRIPCION DEL PRODUCTO"
      ElseIf ProcesoDeCaptura = 2 Then
        TextoDeRespuesta = "INSERTE LA CANTIDAD DE PRODUCTO"
      ElseIf ProcesoDeCaptura = 3 Then
        TextoDeRespuesta = "INSERTE O SELECCIONE EL PRECIO POR UNIDAD"
      ElseIf ProcesoDeCaptura = 5 Then
        TextoDeRespuesta = "INSERTE O MODIFIQUE EL CODIGO DEL PRODUCTO"
      ElseIf ProcesoDeCaptura = 6 Then
        TextoDeRespuesta = "ESPECIFIQUE EL PRECIO DEL PRODUCTO"
      End If
    End If
  End Sub
  Public Sub LimpiarInformacionDeCotizacion(ByRef FechaDeCotizacion As String)
    FechaDeCotizacion = ""
  End Sub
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
  ''' Supplier counterpart of ClicEnBtnCliente. It uses the same search dialog against the supplier
  ''' view keyed by Proveedor. BuscarInformacionDelProveedor then fills RFC, alarm text, person
  ''' type, tax regime and name through ByRef copy-back.
  ''' </summary>
  Public Sub ClicEnBtnProveedor(pBaseDeDatos As String, pServidor As String, pNombreDeUsuario As String, Formulario As IWin32Window,
                                ByRef tbProveedor As TextBox, ByRef tbNombreDelProveedor As TextBox, ByRef RFCProveedor As Object, ByRef lblAlarma As Label,
                                ByRef ttToolTip As ToolTip, ByRef PersonaFoM As String, ByRef ClaveRegimenFiscal As Object, RegimenFiscal As Object)
    Dim ofrmBuscar As New frmBuscar
    With ofrmBuscar
      .UcBuscar1.Servidor = pServidor
      .UcBuscar1.BaseDeDatos = pBaseDeDatos
      .UcBuscar1.TablaOVista = "GARLERA010PRV"
      .UcBuscar1.CampoLlave = "Proveedor"
      .UcBuscar1.CampoDescripcion = "Nombre"
      .UcBuscar1.CampoFotografia = "Fotografia"
      .Visible = False
    End With
    ofrmBuscar.ShowDialog(Formulario)
    Try
      If IsNumeric(ofrmBuscar.UcBuscar1.Registro) Then
        If ofrmBuscar.UcBuscar1.Registro > 0 Then
          tbProveedor.Text = ofrmBuscar.UcBuscar1.Registro
          tbNombreDelProveedor.Text = ""
          Dim laInformacion As String = ""
          If BuscarInformacionDelProveedor(pBaseDeDatos, pServidor, tbProveedor.Text, RFCProveedor, lblAlarma.Text, PersonaFoM, ClaveRegimenFiscal, RegimenFiscal, tbNombreDelProveedor.Text, laInformacion) Then
            AsignaToolTipAControl(tbNombreDelProveedor, laInformacion, ttToolTip, 8000)
          Else
            AsignaToolTipAControl(tbNombreDelProveedor, "", ttToolTip, 5000)
            ' LimpiarInformacionDelCliente just blanks the two strings passed, so it clears the
            ' supplier code and name here.
            LimpiarInformacionDelCliente(tbProveedor.Text, tbNombreDelProveedor.Text)
          End If
        End If
      End If
    Catch ex As Exception
      tbProveedor.Text = ""
      tbNombreDelProveedor.Text = ""
    End Try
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
  ''' Supplier version of EnterEnCliente. It looks up the typed supplier code, fills name, RFC and
  ''' tax data, and sets ProveedorCargado from the result. As with customers, the flag is left alone
  ''' when the code is not a positive number.
  ''' </summary>
  Public Sub EnterEnProveedor(pBaseDeDatos As String, pServidor As String,
                              ByRef tbProveedor As TextBox, ByRef RFCProveedor As Object, ByRef lblAlarma As Label, ByRef tbProveedorNombre As TextBox,
                              ByRef ProveedorCargado As Boolean, ByRef ttToolTip As ToolTip,
                              ByRef PersonaFoM As String, ByRef ClaveRegimenFiscal As Object, ByRef RegimenFiscal As String)
    Dim Registro As Integer = 0
    If IsNumeric(tbProveedor.Text) Then
      Registro = tbProveedor.Text
    End If
    If Registro > 0 Then
      Dim laInformacion As String = ""
      If BuscarInformacionDelProveedor(pBaseDeDatos, pServidor, tbProveedor.Text, RFCProveedor,
                                       lblAlarma.Text, PersonaFoM, ClaveRegimenFiscal, RegimenFiscal, tbProveedorNombre.Text, laInformacion) Then
        AsignaToolTipAControl(tbProveedorNombre, laInformacion, ttToolTip, 8000)
        ProveedorCargado = True
      Else
        AsignaToolTipAControl(tbProveedorNombre, "", ttToolTip, 5000)
        LimpiarInformacionDelCliente(tbProveedor.Text, tbProveedorNombre.Text)
        ProveedorCargado = False
      End If
    Else
      AsignaToolTipAControl(tbProveedorNombre, "", ttToolTip, 5000)
      LimpiarInformacionDelCliente(tbProveedor.Text, tbProveedorNombre.Text)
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
  ''' Supplier counterpart of TextChangedEntbClienteNombre, driven by
  ''' TextChangedEnNombreDelProveedor.
  ''' </summary>
  Public Sub TextChangedEntbProveedorNombre(ByRef tbNombreDelProveedor As TextBox, ByRef lblAlarma As Label)
    Dim cTextoNombreDelProveedor As New clsProcedimientosComunes
    Dim MensajeAMostrar As String = ""
    Dim NuevoColor As System.Drawing.Color
    cTextoNombreDelProveedor.TextChangedEnNombreDelProveedor(tbNombreDelProveedor.Text, MensajeAMostrar, NuevoColor)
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
  ''' Same rule for suppliers, driving ProveedorCargado.
  ''' </summary>
  Public Sub TextChangedEntbProveedor(tbProveedor As TextBox, ByRef tbNombreDelProveedor As TextBox, ByRef ProveedorCargado As Boolean)
    If Not IsNumeric(tbProveedor.Text) Then
      tbNombreDelProveedor.Text = ""
      ProveedorCargado = False
    Else
      If tbProveedor.Text = 0 Then
        tbNombreDelProveedor.Text = ""
        ProveedorCargado = False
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
  ''' Resets every per-product capture value after a line is written, so the next product starts
  ''' from blank text and zero amounts.
  ''' </summary>
  Public Sub LimpiarCamposDeCapturaPorProducto(ByRef cIdDetalle As Integer, ByRef cProducto As String, ByRef cClaveProdServ As String, ByRef cDescripcion As String, ByRef cCantidad As Decimal, ByRef cClaveUnidad As String, ByRef cPrecioPorUnidad As Decimal, ByRef cPrecioPorUnidadMN As Decimal, ByRef cImportePedido As Decimal, ByRef cImportePedidoMN As Decimal)
    cIdDetalle = 0
    cProducto = ""
    cClaveProdServ = ""
    cDescripcion = ""
    cCantidad = 0
    cClaveUnidad = ""
    cPrecioPorUnidad = 0
    cPrecioPorUnidadMN = 0
    cImportePedido = 0
    cImportePedidoMN = 0
  End Sub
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
  ''' Each Mueve routine writes one captured value into a fixed column of the grid row and mirrors
  ''' it into the caller's capture variable, keeping both in step. Columns used: 0 detail id, 3
  ''' product/service key, 4 product, 5 description, 6 unit key, 9 quantity, 12 and 13 prices, 14
  ''' status, 15 on-order flag, 16 and 17 purchase ids.
  ''' </summary>
  Public Sub MueveIdDetalleAlGrid(IdDetalle As Integer, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdDetalle As Integer)
    dgvCaja(0, cNumeroDeRenglon).Value = IdDetalle
    cIdDetalle = IdDetalle
  End Sub
  Public Sub MueveElCampoProductoAlGrid(Producto As String, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cProducto As String)
    dgvCaja(4, cNumeroDeRenglon).Value = Producto
    cProducto = Producto
  End Sub
  Public Sub MueveClaveProdServAlGrid(ClaveProdServ As String, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cClaveProdServ As String)
    dgvCaja(3, cNumeroDeRenglon).Value = ClaveProdServ
    cClaveProdServ = ClaveProdServ
  End Sub
  ''' <summary>
  ''' Both copies are trimmed, so the grid and cDescripcion hold identical text.
  ''' </summary>
  Public Sub MueveLaDescripcionAlGrid(Texto As String, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cDescripcion As String)
    dgvCaja(5, cNumeroDeRenglon).Value = Texto.Trim
    cDescripcion = Texto.Trim
  End Sub
  ''' <summary>
  ''' The grid gets formatted text with three decimals while cCantidad keeps the raw Decimal.
  ''' ObtenerLosValoresGuardadosYRestarlos later parses this text back.
  ''' </summary>
  Public Sub MueveCantidadAlGrid(Cantidad As Decimal, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cCantidad As Decimal)
    dgvCaja(9, cNumeroDeRenglon).Value = Format(Cantidad, "###,###,###,##0.000")
    cCantidad = Cantidad
  End Sub
  Public Sub MueveClaveUnidadAlGrid(ClaveUnidad As String, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cClaveUnidad As String)
    dgvCaja(6, cNumeroDeRenglon).Value = ClaveUnidad
    cClaveUnidad = ClaveUnidad
  End Sub
  ''' <summary>
  ''' Prices show two to six decimals, e.g. 12.5 becomes "12.50" and 0.1234567 becomes "0.123457".
  ''' The rounding affects only the grid text, not cPrecioPorUnidad.
  ''' </summary>
  Public Sub MuevePrecioPorUnidadAlGrid(PrecioPorUnidad As Decimal, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioPorUnidad As Decimal)
    dgvCaja(12, cNumeroDeRenglon).Value = Format(PrecioPorUnidad, "###,###,###,##0.00####")
    cPrecioPorUnidad = PrecioPorUnidad
  End Sub
  Public Sub MuevePrecioPorUnidadMNAlGrid(PrecioPorUnidadMN As Decimal, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioPorUnidadMN As Decimal)
    dgvCaja(13, cNumeroDeRenglon).Value = Format(PrecioPorUnidadMN, "###,###,###,##0.00####")
    cPrecioPorUnidadMN = PrecioPorUnidadMN
  End Sub
  ''' <summary>
  ''' Column 12 is shared with MuevePrecioPorUnidadAlGrid, and column 13 with the MN variant, so
  ''' each cell holds whichever price was moved last. That value is what
  ''' ObtenerLosValoresGuardadosYRestarlos subtracts.
  ''' </summary>
  Public Sub MuevePrecioFinalAlGrid(PrecioFinal As Decimal, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioFinal As Decimal)
    dgvCaja(12, cNumeroDeRenglon).Value = Format(PrecioFinal, "###,###,###,##0.00####")
    cPrecioFinal = PrecioFinal
  End Sub
  Public Sub MuevePrecioFinalMNAlGrid(PrecioFinalMN As Decimal, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cPrecioFinalMN As Decimal)
    dgvCaja(13, cNumeroDeRenglon).Value = Format(PrecioFinalMN, "###,###,###,##0.00####")
    cPrecioFinalMN = PrecioFinalMN
  End Sub
  ''' <summary>
  ''' Status and the purchase ids below are typed Object, so whatever value is passed, DBNull
  ''' included, goes into the cell unchanged.
  ''' </summary>
  Public Sub MueveEstatusAlGrid(Estatus As Object, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cEstatus As Object)
    dgvCaja(14, cNumeroDeRenglon).Value = Estatus
    cEstatus = Estatus
  End Sub
  Public Sub MueveIdCompraESeleccionadoAlGrid(IdCompraE As Object, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdCompraE As Object)
    dgvCaja(16, cNumeroDeRenglon).Value = IdCompraE
    cIdCompraE = IdCompraE
  End Sub
  Public Sub MueveIdCompraDSeleccionadoAlGrid(IdCompraD As Object, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cIdCompraD As Object)
    dgvCaja(17, cNumeroDeRenglon).Value = IdCompraD
    cIdCompraD = IdCompraD
  End Sub
  Public Sub MueveProductoSobrePedidoAlGrid(ProductoSobrePedido As Boolean, cNumeroDeRenglon As Integer, ByRef dgvCaja As DataGridView, ByRef cProductoSobrePedido As Boolean)
    dgvCaja(15, cNumeroDeRenglon).Value = ProductoSobrePedido
    cProductoSobrePedido = ProductoSobrePedido
  End Sub
  ''' <summary>
  ''' Adds one line's final price to the running totals, which live only in the text boxes. The
  ''' current text is parsed, non-numeric text counts as zero, and the sum is written back with two
  ''' to six decimals. Example: "1,200.50" plus 99.5 becomes "1,300.00"; the MN box is updated the
  ''' same way.
  ''' </summary>
  Public Sub AcumulaImportesEnTotales(Moneda As Object, TipoCambio As Decimal, PrecioFinal As Decimal, PrecioFinalMN As Decimal, ByRef tbTotalAPagar As TextBox, ByRef tbTotalAPagarMN As TextBox)
    Dim cTotalNal As Decimal = 0
    Dim cTotalMN As Decimal = 0
    If IsNumeric(tbTotalAPagar.Text) Then
      cTotalNal = tbTotalAPagar.Text
    End If
    If IsNumeric(tbTotalAPagarMN.Text) Then
      cTotalMN = tbTotalAPagarMN.Text
    End If
    cTotalNal += PrecioFinal
    cTotalMN += PrecioFinalMN
    tbTotalAPagar.Text = Format(cTotalNal, "###,###,###,##0.00####")
    tbTotalAPagarMN.Text = Format(cTotalMN, "###,###,###,##0.00####")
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
  Public Sub AcumulaValoresEnPuntos(TotalAPagar As Decimal, ByRef tbTotalEnPuntos As TextBox)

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
  ''' Registers one captured product against the current order and returns the new detail id. If
  ''' tbPedido holds no order number yet, a header is created first and its id is written back into
  ''' tbPedido, so every later product on the screen joins the same order. The detail id is then
  ''' requested for that header and product, and all values are loaded into a
  ''' clsRegistrarProductoSP.
  ''' </summary>
  Public Function RegistrarProducto(pBaseDeDatos As String, pServidor As String, pMoneda As Object, pTipoCambio As Decimal, pFechaDeOperacion As Date, pAlmacen As Integer, pNombreDeUsuario As String, Secuencia As Integer, ByRef tbPedido As TextBox, ByRef pIdPedidoE As Integer, tbProveedor As TextBox, tbCliente As TextBox, tbVendedor As TextBox, cProducto As String, cClaveProdServ As String, cDescripcion As String, cCantidad As Decimal, cClaveUnidad As String, cPrecioPorUnidad As Decimal, cPrecioPorUnidadMN As Decimal, cImportePedido As Decimal, cImportePedidoMN As Decimal) As Integer
    Dim cProveedor As Integer = 0
    Dim IdPedidoE As Integer = 0
    Dim IdPedidoD As Integer = 0
    If IsNumeric(tbPedido.Text) Then
      IdPedidoE = tbPedido.Text
    End If
    If IsNumeric(tbProveedor.Text) Then
      cProveedor = tbProveedor.Text
    End If
    ' Zero means no header yet, because tbPedido is empty or holds zero.
    ' ObtenerConsecutivoDePedido also writes the new id into pIdPedidoE for the caller.
    If IdPedidoE = 0 Then
      IdPedidoE = ObtenerConsecutivoDePedido(pBaseDeDatos, pServidor, pAlmacen, cProveedor, pFechaDeOperacion, pIdPedidoE)
    End If
    ' The detail id is requested only once the header id is settled; if the header request
    ' returned 0, this call gets 0 as the header id.
    IdPedidoD = ObtenerConsecutivoDetalleDePedido(pBaseDeDatos, pServidor, IdPedidoE, cProducto)
    tbPedido.Text = IdPedidoE
    Dim oEmbarcarPedido As New clsRegistrarProductoSP
    With oEmbarcarPedido
      .BaseDeDatos = pBaseDeDatos
      .Servidor = pServidor
      .IdEncabezado = IdPedidoE
      .IdDetalle = IdPedidoD
      ' Non-numeric supplier, customer or seller codes are sent as 0; IIf evaluates both branches,
      ' which is harmless here since both are plain values.
      .Proveedor = IIf(IsNumeric(tbProveedor.Text), tbProveedor.Text, 0)
      .Cliente = IIf(IsNumeric(tbCliente.Text), tbCliente.Text, 0)
      .Vendedor = IIf(IsNumeric(tbVendedor.Text), tbVendedor.Text, 0)
      .ClaveProdServ = cClaveProdServ
      .Producto = cProducto
      .Descripcion = cDescripcion
      .Cantidad = cCantidad
      .ClaveUnidad = cClaveUnidad
      .Moneda = pMoneda
      .TipoCambio = pTipoCambio
      .PrecioPorUnidad = cPrecioPorUnidad
      .PrecioPorUnidadMN = cPrecioPorUnidadMN
      .ImportePedido = cImportePedido
      .ImportePedidoMN = cImportePedidoMN
      .IdVentaE = DBNull.Value
      .IdVentaD = DBNull.Value
      .ProcesarPedido = True
    End With
    ' The return value is the detail id; the header id reaches the caller through tbPedido and
    ' pIdPedidoE.
    Return IdPedidoD
  End Function
  ''' <summary>
  ''' Asks the database, through oMantPedidos, to create an order header for the warehouse, supplier
  ''' and date, and returns its id. The first result row must have Resultado equal to "OK" and a
  ''' numeric IdPedidoE; otherwise both the return value and pIdPedidoE stay 0.
  ''' </summary>
  Public Function ObtenerConsecutivoDePedido(pBaseDeDatos As String, pServidor As String, pAlmacen As Integer, pProveedor As Integer, pFechaPedido As Date, ByRef pIdPedidoE As Integer) As Long
    Dim cResultado As Long = 0
    ' pIdPedidoE is cleared before the call, so the caller never keeps an id from an earlier order
    ' when this request fails.
    pIdPedidoE = 0
    Dim orstPedidos As OleDb.OleDbDataReader = Nothing
    orstPedidos = oMantPedidos.RegistrarPedidoEncabezado(pBaseDeDatos, pServidor, pAlmacen, pProveedor, pFechaPedido)
    If orstPedidos.HasRows Then
      orstPedidos.Read()
      If orstPedidos("Resultado") = "OK" Then
        If IsNumeric(orstPedidos("IdPedidoE")) Then
          cResultado = orstPedidos("IdPedidoE")
          pIdPedidoE = orstPedidos("IdPedidoE")
        End If
      End If
    End If
    ' The reader is closed whether or not it returned rows.
    orstPedidos.Close()
    Return cResultado
  End Function
  ''' <summary>
  ''' Requests the next detail id for a product within an order header. Only the first result row is
  ''' read; any Resultado other than "OK" gives 0.
  ''' </summary>
  Public Function ObtenerConsecutivoDetalleDePedido(pBaseDeDatos As String, pServidor As String, pIdPedidoE As Integer, pProducto As String) As Integer
    Dim cResultado As Long = 0
    Dim orstPedidosD As OleDb.OleDbDataReader = Nothing
    orstPedidosD = oMantPedidos.RegistrarPedidoDetalle(pBaseDeDatos, pServidor, pIdPedidoE, pProducto)
    If orstPedidosD.HasRows Then
      orstPedidosD.Read()
      If orstPedidosD("Resultado") = "OK" Then
        cResultado = orstPedidosD("IdPedidoD")
      End If
    End If
    orstPedidosD.Close()

    Return cResultado
  End Function
  ''' <summary>
  ''' Records a new cash-register sale header and returns its operation number; the header id comes
  ''' back through IdVentaE. Both stay 0 unless the first result row reports "OK".
  ''' </summary>
  Public Function ObtenerConsecutivoDeOperacionDeCaja(pBaseDeDatos As String, pServidor As String, pFechaDeVenta As Date, pAlmacen As Integer, pCaja As Integer, pMoneda As Object, pTipoCambio As Decimal, pNombreDeUsuario As String, ByRef IdVentaE As Integer) As Long
    Dim cResultado As Long = 0
    IdVentaE = 0
    Dim orstVentas As OleDb.OleDbDataReader = Nothing
    orstVentas = oMantOpCaja.GrabarVenta(pBaseDeDatos, pServidor, pFechaDeVenta, pAlmacen, pCaja, pMoneda, pTipoCambio, pNombreDeUsuario)
    If orstVentas.HasRows Then
      orstVentas.Read()
      If orstVentas("Resultado") = "OK" Then
        cResultado = orstVentas("Operacion")
        IdVentaE = orstVentas("IdVentaE")
      End If
    End If
    orstVentas.Close()

    Return cResultado
  End Function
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
  ''' Returns the next detail id for a product within a sale header, or 0 when the result is not
  ''' "OK".
  ''' </summary>
  Public Function ObtenerConsecutivoDetalleDeVenta(pBaseDeDatos As String, pServidor As String, pIdEncabezado As Integer, pProducto As String) As Integer
    Dim cResultado As Long = 0

    Dim orstVentasDetalle As OleDb.OleDbDataReader = Nothing
    orstVentasDetalle = oMantOpCaja.ConsecutivoVentaDetalle(pBaseDeDatos, pServidor, pIdEncabezado, pProducto)
    If orstVentasDetalle.HasRows Then
      orstVentasDetalle.Read()
      If orstVentasDetalle("Resultado") = "OK" Then
        cResultado = orstVentasDetalle("IdDetalle")
      End If
    End If
    orstVentasDetalle.Close()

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
  ''' Builds the price options offered for a product as an Object array: first index is a field
  ''' slot, second is one option. Slot 0 is always 1, slot 1 the price list, slot 2 the text shown,
  ''' 3 to 19 the unit, discount, final, tax and global amounts with their MN twins, 20 and 21 tax
  ''' details, 22 points; slots 23 to 25 stay empty. TipoDeProceso 0 lists every price row, 1 uses
  ''' the first row's list, 2 the list in ListaDePrecios; any other value returns Nothing.
  ''' </summary>
  Public Function ArmaEstructuraParaMostrarPrecioDeVenta(dsInformacion As DataSet, MonNal As Object, MonSel As Object, TdCSel As Decimal, Producto As String, Descripcion As String, Tabla As String, Cantidad As Decimal, TipoDeProceso As Integer, ByRef ValorSignificativo As Integer, ByRef ListaDePrecios As Integer, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal, ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet As Object(,), ByRef DetImpTra As Object(,), ByRef ValorEnPuntos As Decimal) As Array
    Dim AEnvio(,) As Object = Nothing
    ValorSignificativo = 1
    If TipoDeProceso = 0 Then
      ' Each row's Lista value is passed to TrabajarPrecios as a row position in the same table,
      ' so list numbers must match the row order of Tabla.
      For Each Precios As DataRow In dsInformacion.Tables(Tabla).Rows
        Dim cPrecioNal As Decimal = 0
        Dim cPrecioMN As Decimal = 0
        Dim cList As Integer = Precios("Lista")
        Dim cRequiereAutorizacion As Boolean = Precios("Requiere autorizacion")
        Descripcion = ""
        ' The two quantity-range columns choose the list for the typed quantity: when both bounds
        ' are positive and the quantity lies inside them, that row's list becomes ListaDePrecios.
        ' Example: ranges 1-9 and 10-99 with quantity 12 select the second row's list; when
        ' several ranges match, the last one wins.
        If IsNumeric(Precios("Cantidad inicial de producto para precio")) Then
          cPrecioNal = Precios("Cantidad inicial de producto para precio")
        End If
        If IsNumeric(Precios("Cantidad final de producto para precio")) Then
          cPrecioMN = Precios("Cantidad final de producto para precio")
        End If
        If cPrecioNal > 0 And cPrecioMN > 0 Then
          If Cantidad >= cPrecioNal And Cantidad <= cPrecioMN Then
            ListaDePrecios = cList
          End If
        End If
        TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, cList, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
        ' The first row always opens column 0; later rows add a column only when they produced a
        ' global price. If the first row has no global price, column 0 stays empty and the next
        ' priced row goes into column 1.
        If IsNothing(AEnvio) Then
          ReDim AEnvio(25, 0)
        Else
          If PrecioGlobal > 0 Then
            ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
          End If
        End If
        ' Only rows with both a unit price and a global price are filled in, so a row whose price
        ' stayed zero is not offered.
        If PrecioPorUnidad > 0 Then
          If PrecioGlobal > 0 Then
            ValorEnPuntos = ValorEnPuntos * Cantidad
            ' Quantities above zero and up to 0.999 get a fraction prefix. Example in the national
            ' currency: quantity 0.5 at 10.00 a unit with a global of 5.00 reads "PRECIO POR
            ' FRACCION-> Precio por unidad: [10.00]     A pagar: $5.00".
            Descripcion = IIf(Cantidad > 0 And Cantidad <= 0.999, "PRECIO POR FRACCION-> ", "")
            If MonNal = MonSel Then
              Descripcion = Descripcion & "Precio por unidad: [" & Format(PrecioPorUnidadMN, "###,###,###,##0.00") & "]" & Space(5)
              Descripcion = Descripcion & "A pagar: $" & Format(PrecioGlobalMN, "###,###,###,##0.00")
              If cRequiereAutorizacion Then
                Descripcion = Descripcion & " *** REQUIERE AUTORIZACION ***"
              End If
            Else
              ' In a foreign currency the text opens with the national code and the MN unit and
              ' global prices in parentheses. It then shows the selected-currency unit price and
              ' amount due.
              Descripcion += "(" & MonNal.trim & ":" & Format(PrecioPorUnidadMN, "###,###,###,##0.00") & ":" & Format(PrecioGlobalMN, "###,###,###,##0.00") & ")" & "      Precio por unidad: [" & Format(PrecioPorUnidad, "###,###,###,##0.00") & "]" & Space(5)
              Descripcion = Descripcion & "A pagar: $" & Format(PrecioGlobal, "###,###,###,##0.00")
              If cRequiereAutorizacion Then
                Descripcion = Descripcion & " *** REQUIERE AUTORIZACION ***"
              End If
            End If
            AEnvio(2, UBound(AEnvio, 2)) = Descripcion
            AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
            AEnvio(4, UBound(AEnvio, 2)) = PrecioPorUnidadMN
            AEnvio(5, UBound(AEnvio, 2)) = Descuento
            AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
            AEnvio(7, UBound(AEnvio, 2)) = ImporteDescontadoMN
            AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
            AEnvio(9, UBound(AEnvio, 2)) = PrecioFinalMN
            AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
            AEnvio(11, UBound(AEnvio, 2)) = ImpRetPUMN
            AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
            AEnvio(13, UBound(AEnvio, 2)) = ImpTraPUMN
            AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
            AEnvio(15, UBound(AEnvio, 2)) = PrecioGlobalMN
            AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
            AEnvio(17, UBound(AEnvio, 2)) = ImpRetGlobalMN
            AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
            AEnvio(19, UBound(AEnvio, 2)) = ImpTraGlobalMN
            AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
            AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
            AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
            AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
            AEnvio(1, UBound(AEnvio, 2)) = cList
          End If
        End If
      Next
    ElseIf TipoDeProceso = 1 Then
      ' Process 1 prices the table's first row using the list stored in it. The caller's
      ' Descripcion is used unchanged as the option text.
      Dim cList As Integer = dsInformacion.Tables(Tabla).Rows(0)("Lista")
      TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, cList, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
      If IsNothing(AEnvio) Then
        ReDim AEnvio(25, 0)
      Else
        ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
      End If
      ' In processes 1 and 2 the single column exists even when no price is found, so the caller
      ' gets a one-column array of Nothing rather than Nothing itself.
      If PrecioPorUnidad > 0 Then
        ValorEnPuntos = ValorEnPuntos * Cantidad
        AEnvio(2, UBound(AEnvio, 2)) = Descripcion
        AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
        AEnvio(4, UBound(AEnvio, 2)) = PrecioPorUnidadMN
        AEnvio(5, UBound(AEnvio, 2)) = Descuento
        AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
        AEnvio(7, UBound(AEnvio, 2)) = ImporteDescontadoMN
        AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
        AEnvio(9, UBound(AEnvio, 2)) = PrecioFinalMN
        AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
        AEnvio(11, UBound(AEnvio, 2)) = ImpRetPUMN
        AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
        AEnvio(13, UBound(AEnvio, 2)) = ImpTraPUMN
        AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
        AEnvio(15, UBound(AEnvio, 2)) = PrecioGlobalMN
        AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
        AEnvio(17, UBound(AEnvio, 2)) = ImpRetGlobalMN
        AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
        AEnvio(19, UBound(AEnvio, 2)) = ImpTraGlobalMN
        AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
        AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
        AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
        AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
        AEnvio(1, UBound(AEnvio, 2)) = cList
      End If
    ElseIf TipoDeProceso = 2 Then
      ' Process 2 prices the row given by the caller's ListaDePrecios and fills only the
      ' selected-currency slots. The MN slots 4, 7, 9, 11, 13, 15, 17 and 19 stay Nothing.
      TrabajarPrecios(dsInformacion, MonNal, MonSel, TdCSel, Tabla, ListaDePrecios, Cantidad, PrecioPorUnidad, PrecioPorUnidadMN, Descuento, ImporteDescontado, ImporteDescontadoMN, PrecioFinal, PrecioFinalMN, ImpRetPU, ImpRetPUMN, ImpTraPU, ImpTraPUMN, PrecioGlobal, PrecioGlobalMN, ImpRetGlobal, ImpRetGlobalMN, ImpTraGlobal, ImpTraGlobalMN, DetImpRet, DetImpTra, ValorEnPuntos)
      If IsNothing(AEnvio) Then
        ReDim AEnvio(25, 0)
      Else
        ReDim Preserve AEnvio(25, UBound(AEnvio, 2) + 1)
      End If
      If PrecioPorUnidad > 0 Then
        ValorEnPuntos = ValorEnPuntos * Cantidad
        AEnvio(2, UBound(AEnvio, 2)) = Descripcion
        AEnvio(3, UBound(AEnvio, 2)) = PrecioPorUnidad
        AEnvio(5, UBound(AEnvio, 2)) = Descuento
        AEnvio(6, UBound(AEnvio, 2)) = ImporteDescontado
        AEnvio(8, UBound(AEnvio, 2)) = PrecioFinal
        AEnvio(10, UBound(AEnvio, 2)) = ImpRetPU
        AEnvio(12, UBound(AEnvio, 2)) = ImpTraPU
        AEnvio(14, UBound(AEnvio, 2)) = PrecioGlobal
        AEnvio(16, UBound(AEnvio, 2)) = ImpRetGlobal
        AEnvio(18, UBound(AEnvio, 2)) = ImpTraGlobal
        AEnvio(20, UBound(AEnvio, 2)) = DetImpRet
        AEnvio(21, UBound(AEnvio, 2)) = DetImpTra
        AEnvio(22, UBound(AEnvio, 2)) = ValorEnPuntos
        AEnvio(0, UBound(AEnvio, 2)) = ValorSignificativo
        AEnvio(1, UBound(AEnvio, 2)) = ListaDePrecios
      End If
    End If
    Return AEnvio
  End Function
  ''' <summary>
  ''' Prices one row of Tabla for the quantity, working out discount and taxes in both the selected
  ''' currency and MN. Registro is a row position in Tabla. Amounts are computed in locals and
  ''' copied to the ByRef outputs only at the end, rounded to six decimals.
  ''' </summary>
  Private Sub TrabajarPrecios(dsInformacion As DataSet, MonNal As String, MonSel As String, TdCSel As Decimal, Tabla As String, Registro As Integer, Cantidad As Decimal, ByRef PrecioPorUnidad As Decimal, ByRef PrecioPorUnidadMN As Decimal, ByRef Descuento As Decimal, ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet As Object(,), ByRef DetImpTra As Object(,), ByRef ValorEnPuntos As Decimal)
    Dim cCantidad As Decimal = 0
    Dim cPrecioPorUnidadXML1 As Decimal = 0
    Dim cPrecioPorUnidadXML1MN As Decimal = 0
    Dim cDescuento As Decimal = 0
    Dim cImporteDescontado As Decimal = 0
    Dim cImporteDescontadoMN As Decimal = 0
    Dim cPrecioFinal As Decimal = 0
    Dim cPrecioFinalMN As Decimal = 0
    Dim cImpRetPU As Decimal = 0
    Dim cImpRetPUMN As Decimal = 0
    Dim cImpTraPU As Decimal = 0
    Dim cImpTraPUMN As Decimal = 0
    Dim cPrecioGlobal As Decimal = 0
    Dim cPrecioGlobalMN As Decimal = 0
    Dim cImpRetGlobal As Decimal = 0
    Dim cImpRetGlobalMN As Decimal = 0
    Dim cImpTraGlobal As Decimal = 0
    Dim cImpTraGlobalMN As Decimal = 0
    Dim cDetImpRet As Object(,) = Nothing
    Dim cDetImpTra As Object(,) = Nothing
    Dim cTipoImpuesto As String = ""
    Dim cDescripcionImpto As String = ""
    Dim cValorMaximo As Decimal = 0
    Dim cClaveImpuesto As String = ""
    Dim cPorcentajeImpto As Integer = 0
    ReDim cDetImpRet(5, 0)
    ReDim cDetImpTra(5, 0)
    If IsNumeric(Cantidad) Then
      cCantidad = Cantidad
    End If
    If MonSel = MonNal Then
      ' A price column that is DBNull or not numeric reads as zero.
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")) Then
        cPrecioPorUnidadXML1 = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")) Then
        cPrecioPorUnidadXML1MN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")) Then
        cPrecioFinal = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")) Then
        cPrecioFinalMN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")) Then
        cDescuento = dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")
      End If
    Else
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")) Then
        cPrecioPorUnidadXML1 = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVenta")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")) Then
        cPrecioPorUnidadXML1MN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioDeVentaMN")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")) Then
        cPrecioFinal = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinal")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")) Then
        cPrecioFinalMN = dsInformacion.Tables(Tabla).Rows(Registro)("PrecioFinalMN")
      End If
      If IsNumeric(dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")) Then
        cDescuento = dsInformacion.Tables(Tabla).Rows(Registro)("Descuento")
      End If
      ' When the currencies differ but the row holds the same unit price in both columns, the
      ' selected-currency prices are derived from MN by dividing by the exchange rate. Example: MN
      ' 180 at rate 18 gives 10. A rate of 0 makes the Decimal division throw.
      If cPrecioPorUnidadXML1 = cPrecioPorUnidadXML1MN Then
        cPrecioPorUnidadXML1 = Round(cPrecioPorUnidadXML1MN / TdCSel, 6)
        cPrecioFinal = Round(cPrecioFinalMN / TdCSel, 6)
      End If
    End If
    ' The discount amount is the gap between list price and final price times the quantity.
    ' Example: unit 100, final 90, quantity 3 gives 30.
    If cDescuento > 0 Then
      cImporteDescontado = (cPrecioPorUnidadXML1 - cPrecioFinal) * cCantidad
      cImporteDescontadoMN = (cPrecioPorUnidadXML1MN - cPrecioFinalMN) * cCantidad
    End If
    If dsInformacion.Tables("Impuestos").Rows.Count > 0 Then
      Dim cFila As Integer = 0
      ' Only tax rows of the same list as the priced row apply. The tax fields are not reset
      ' between rows, so a blank or non-numeric field keeps the value read from an earlier
      ' matching row.
      For Each Impuestos As DataRow In dsInformacion.Tables("Impuestos").Rows
        If Impuestos("Lista") = dsInformacion.Tables(Tabla).Rows(Registro)("Lista") Then
          ReDim Preserve cDetImpTra(5, cFila)
          If Len(Impuestos("TipoDeImpuesto").ToString.Trim) > 0 Then
            cTipoImpuesto = Impuestos("TipoDeImpuesto").ToString.Trim
          End If
          If Len(Impuestos("Descripcion").ToString.Trim) > 0 Then
            cDescripcionImpto = Impuestos("Descripcion").ToString.Trim
          End If
          If IsNumeric(Impuestos("ValorMaximo")) Then
            cValorMaximo = Impuestos("ValorMaximo")
          End If
          If Len(Impuestos("ClaveImpuesto").ToString.Trim) > 0 Then
            cClaveImpuesto = Impuestos("ClaveImpuesto").ToString.Trim
          End If
          If IsNumeric(Impuestos("Porcentaje")) Then
            cPorcentajeImpto = Impuestos("Porcentaje")
          End If
          If cTipoImpuesto = "R" Then
            cImpRetPU += Impuestos("Impuesto fijo")
            cImpRetPUMN += Impuestos("Impuesto fijo")
          ElseIf cTipoImpuesto = "T" Then
            ' Transferred tax is treated as included in the final price and extracted from it.
            ' Example: final 116 with ValorMaximo 16 gives 116 - 116/1.16 = 16 per unit; quantity
            ' 2 gives a global price of 232 and a global tax of 32. With several matching
            ' transferred-tax rows, the last one sets these amounts.
            cImpTraPU = Round(cPrecioFinal - (cPrecioFinal / (1 + (cValorMaximo / 100))), 6)
            cImpTraPUMN = Round(cPrecioFinalMN - (cPrecioFinalMN / (1 + (cValorMaximo / 100))), 6)
            cPrecioGlobal = Round(cPrecioFinal * cCantidad, 6)
            cPrecioGlobalMN = Round(cPrecioFinalMN * cCantidad, 6)
            cImpTraGlobal = Round(cImpTraPU * cCantidad, 6)
            cImpTraGlobalMN = Round(cImpTraPUMN * cCantidad, 6)
            ' Detail columns: 0 description, 1 rate, 2 and 3 global tax in the selected currency
            ' and MN, 4 tax key, 5 percentage.
            cDetImpTra(0, cFila) = cDescripcionImpto
            cDetImpTra(1, cFila) = cValorMaximo
            cDetImpTra(2, cFila) = cImpTraGlobal
            cDetImpTra(3, cFila) = cImpTraGlobalMN
            cDetImpTra(4, cFila) = cClaveImpuesto
            cDetImpTra(5, cFila) = cPorcentajeImpto
          End If
        End If
      Next
    Else
      ' With no tax rows at all, the global price is final price times quantity, and the detail
      ' holds one row of blanks and zeros. When tax rows exist, only a matching "T" row sets the
      ' global price; otherwise it stays zero.
      cPrecioGlobal += Round(cPrecioFinal * cCantidad, 6)
      cDetImpTra(0, 0) = ""
      cDetImpTra(1, 0) = 0
      cDetImpTra(2, 0) = 0
      cDetImpTra(3, 0) = 0
      cDetImpTra(4, 0) = ""
      cDetImpTra(5, 0) = 0
    End If
    ' Every output is rounded to six decimals, the precision kept throughout these calculations.
    PrecioPorUnidad = Round(cPrecioPorUnidadXML1, 6)
    PrecioPorUnidadMN = Round(cPrecioPorUnidadXML1MN, 6)
    Descuento = Round(cDescuento, 6)
    ImporteDescontado = Round(cImporteDescontado, 6)
    ImporteDescontadoMN = Round(cImporteDescontadoMN, 6)
    PrecioFinal = Round(cPrecioFinal, 6)
    PrecioFinalMN = Round(cPrecioFinalMN, 6)
    ImpRetPU = Round(cImpRetPU, 6)
    ImpRetPUMN = Round(cImpRetPUMN, 6)
    ImpTraPU = Round(cImpTraPU, 6)
    ImpTraPUMN = Round(cImpTraPUMN, 6)
    PrecioGlobal = Round(cPrecioGlobal, 6)
    PrecioGlobalMN = Round(cPrecioGlobalMN, 6)
    ImpRetGlobal = Round(cImpRetGlobal, 6)
    ImpRetGlobalMN = Round(cImpRetGlobalMN, 6)
    ImpTraGlobal = Round(cImpTraGlobal, 6)
    ImpTraGlobalMN = Round(cImpTraGlobalMN, 6)
    DetImpRet = cDetImpRet
    DetImpTra = cDetImpTra
    ValorEnPuntos = Nothing
  End Sub
  ''' <summary>
  ''' Prices a line from a unit price typed by the user instead of a price row. The discount is a
  ''' percentage of the unit price, per unit and not multiplied by the quantity: 100 with 10 gives
  ''' 10 off and a final 90. Taxes and global amounts are computed only when DetImpTra is supplied;
  ''' otherwise the global price and taxes come back as zero.
  ''' </summary>
  Public Sub TrabajarPrecioDirecto(MonNal As String, MonSel As String, TdCSel As Decimal, Registro As Integer, Cantidad As Decimal, PrecioPorUnidad As Decimal, PrecioPorUnidadMN As Decimal, Descuento As Decimal, ByRef ImporteDescontado As Decimal, ByRef ImporteDescontadoMN As Decimal, ByRef PrecioFinal As Decimal, ByRef PrecioFinalMN As Decimal, ByRef ImpRetPU As Decimal, ByRef ImpRetPUMN As Decimal, ByRef ImpTraPU As Decimal, ByRef ImpTraPUMN As Decimal, ByRef PrecioGlobal As Decimal, ByRef PrecioGlobalMN As Decimal, ByRef ImpRetGlobal As Decimal, ByRef ImpRetGlobalMN As Decimal, ByRef ImpTraGlobal As Decimal, ByRef ImpTraGlobalMN As Decimal, ByRef DetImpRet As Object(,), ByRef DetImpTra As Object(,))
    Dim cImporteDescontado As Decimal = 0
    Dim cImporteDescontadoMN As Decimal = 0
    Dim cPrecioFinal As Decimal = 0
    Dim cPrecioFinalMN As Decimal = 0
    Dim cImpRetPU As Decimal = 0
    Dim cImpRetPUMN As Decimal = 0
    Dim cImpTraPU As Decimal = 0
    Dim cImpTraPUMN As Decimal = 0
    Dim cPrecioGlobal As Decimal = 0
    Dim cPrecioGlobalMN As Decimal = 0
    Dim cImpRetGlobal As Decimal = 0
    Dim cImpRetGlobalMN As Decimal = 0
    Dim cImpTraGlobal As Decimal = 0
    Dim cImpTraGlobalMN As Decimal = 0
    Dim cDetImpRet As Object(,) = Nothing
    Dim cDetImpTra As Object(,) = Nothing
    Dim cTipoImpuesto As String = ""
    Dim cValorMaximo As Decimal = 0
    Dim cClaveImpuesto As String = ""
    Dim cPorcentajeImpto As Integer = 0
    ReDim cDetImpRet(5, 0)
    ReDim cDetImpTra(5, 0)
    If Descuento > 0 Then
      cImporteDescontado = PrecioPorUnidad * (Descuento / 100)
      cImporteDescontadoMN = PrecioPorUnidadMN * (Descuento / 100)
    End If
    cPrecioFinal = PrecioPorUnidad - cImporteDescontado
    cPrecioFinalMN = PrecioPorUnidadMN - cImporteDescontadoMN
    ' Slot 0 of the incoming detail is copied as the type, and slots 1, 4 and 5 as rate, key and
    ' percentage. Example: final 90 at rate 16 gives 90 - 90/1.16 = 12.413793 tax per unit;
    ' quantity 2 gives a global of 180 and a tax of 24.827586.
    If Not IsNothing(DetImpTra) Then
      cTipoImpuesto = DetImpTra(0, 0)
      cValorMaximo = DetImpTra(1, 0)
      cClaveImpuesto = DetImpTra(4, 0)
      cPorcentajeImpto = DetImpTra(5, 0)
      cImpTraPU = Round(cPrecioFinal - (cPrecioFinal / (1 + (cValorMaximo / 100))), 6)
      cImpTraPUMN = Round(cPrecioFinalMN - (cPrecioFinalMN / (1 + (cValorMaximo / 100))), 6)
      cPrecioGlobal = Round(cPrecioFinal * Cantidad, 6)
      cPrecioGlobalMN = Round(cPrecioFinalMN * Cantidad, 6)
      cImpTraGlobal = Round(cImpTraPU * Cantidad, 6)
      cImpTraGlobalMN = Round(cImpTraPUMN * Cantidad, 6)
      cDetImpTra(0, 0) = cTipoImpuesto
      cDetImpTra(1, 0) = cValorMaximo
      cDetImpTra(2, 0) = cImpTraGlobal
      cDetImpTra(3, 0) = cImpTraGlobalMN
      cDetImpTra(4, 0) = cClaveImpuesto
      cDetImpTra(5, 0) = cPorcentajeImpto
    End If
    ImporteDescontado = Round(cImporteDescontado, 6)
    ImporteDescontadoMN = Round(cImporteDescontadoMN, 6)
    PrecioFinal = Round(cPrecioFinal, 6)
    PrecioFinalMN = Round(cPrecioFinalMN, 6)
    ImpRetPU = Round(cImpRetPU, 6)
    ImpRetPUMN = Round(cImpRetPUMN, 6)
    ImpTraPU = Round(cImpTraPU, 6)
    ImpTraPUMN = Round(cImpTraPUMN, 6)
    PrecioGlobal = Round(cPrecioGlobal, 6)
    PrecioGlobalMN = Round(cPrecioGlobalMN, 6)
    ImpRetGlobal = Round(cImpRetGlobal, 6)
    ImpRetGlobalMN = Round(cImpRetGlobalMN, 6)
    ImpTraGlobal = Round(cImpTraGlobal, 6)
    ImpTraGlobalMN = Round(cImpTraGlobalMN, 6)
    DetImpRet = cDetImpRet
    DetImpTra = cDetImpTra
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
  ''' Returns the price list assigned to a product in the Asignados table, or -1 when it has none;
  ''' if several rows match, the first one's list is used. Single quotes are doubled so the code is
  ''' a valid Select filter literal, e.g. O'RING becomes 'O''RING'. PR is trimmed late-bound, so it
  ''' must be a string at run time.
  ''' </summary>
  Public Function BuscarElProductoAsignado(DS As DataSet, PR As Object) As Integer
    Dim cLista As Integer = -1
    Dim Ar As DataRow() = Nothing
    Dim fDT As DataTable = DS.Tables("Asignados").Clone()
    Ar = DS.Tables("Asignados").Select("Producto = '" & Replace(PR.trim, "'", "''") & "'")
    If Ar.Count > 0 Then
      cLista = Ar.ElementAt(0)("Lista")
    End If
    Return cLista
  End Function
End Module

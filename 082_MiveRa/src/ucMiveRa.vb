Imports System.Data
Imports System.Math
Imports clsRenmeno.Renmeno

Public Class ucMiveRa
    Public Event SalirDeAddenda()
    Dim pNombreXML As String = ""

    Dim pAlmacen As Integer = 0
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""

    Dim pSerie As String = ""
    Dim pFolio As String = ""
    Dim pTipoDeDocumento As String = ""
    Dim pDetalle(,) As Object = Nothing
    Dim pDetImpRet(500)(,) As Object
    Dim pDetImpTra(500)(,) As Object
    Dim pCodigoDeFin As String = "CANCELADO"
    Dim Cargando As Boolean = True
    Dim pSubTotal As Decimal = 0
    Dim pTotal As Decimal = 0
    Dim Traslados As Decimal = 0
    Dim Retenciones As Decimal = 0

    Dim DS As DataSet
    Dim DSL As DataSet
    Dim DSPlantas As DataSet
    Dim arrTDM() As String
    Dim arrTDP() As String
    Dim arrTDD() As String
    Dim arrCDDID() As String
    ''' <summary>
    ''' arrCDDSS runs parallel to arrCDDID: the same index gives the Sociedad SAP of that
    ''' distribution centre, which cmbCentrosDeDistribucion_SelectedIndexChanged copies into
    ''' tbSociedadSAP.
    ''' </summary>
    Dim arrCDDSS() As String
    Dim arrLOC() As String
    Dim arrPLA() As String
    ''' <summary>
    ''' Every catalogue read and every save goes through this object, always with pServidor as the
    ''' server.
    ''' </summary>
    Dim oAddendaRenmeno As New clsAVI7N.clsAddendaRenmeno
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales

    Dim ClickEnRegistrar As Boolean = False

    ''' <summary>
    ''' Field positions within the first dimension of pDetalle, as set by the host. gc_Columnas is
    ''' the number of fields. LlenarGridDetalle uses some of these constants and bare numbers for
    ''' the rest, so renumbering them means changing both.
    ''' </summary>
    Const gc_Secuencia As Integer = 0
    Const gc_Producto As Integer = 1
    Const gc_ClaveProdServ As Integer = 2
    Const gc_Descripcion As Integer = 3
    Const gc_Cantidad As Integer = 4
    Const gc_Unidad As Integer = 5
    Const gc_ClaveUnidad As Integer = 6
    Const gc_PrecioXUnidad As Integer = 7
    Const gc_ImpuestosRetenidos As Integer = 8
    Const gc_ImpuestosTrasladados As Integer = 9
    Const gc_PrecioXUnidadSI As Integer = 10
    Const gc_TotalSI As Integer = 11
    Const gc_Total As Integer = 12
    Const gc_Descuento As Integer = 13
    Const gc_PrecioMenosDescuento As Integer = 14
    Const gc_NumeroDeSerie As Integer = 15
    Const gc_ImpRet As Integer = 16 'IMPUESTOS RETENIDOS *********************
    Const gc_ImpTra As Integer = 17 'IMPUESTOS TRASLADADOS *******************
    Const gc_AportacionLibre As Integer = 18
    Const gc_ValorSignificativo As Integer = 19
    Const gc_ListaSeleccionada As Integer = 20
    Const gc_ValorEnPuntos As Integer = 21
    Const gc_PermitirFracciones As Integer = 22
    Const gc_Modificar As Integer = 23
    Const gc_Borrar As Integer = 24
    Const gc_Columnas As Integer = 25

    ''' <summary>
    ''' These addendum sections are passed to ArmarAddenda, then handed unchanged to
    ''' GenerarMiveRa and GrabarAddendaRenmeno, so all three see the same data.
    ''' </summary>
    Dim Factura As clsRenmeno.Renmeno.Factura
    Dim Moneda As Factura.Moneda
    Dim Proveedor As Factura.Proveedor
    Dim Entrega As Factura.Entrega
    Dim Detalle As Factura.Detalles.Detalle
    Dim Descuentos As Factura.Descuentos
    Dim Subtotal As Factura.Subtotal
    Dim Traslado As Factura.Traslados.Traslado
    Dim Retencion As Factura.Retenciones.Retencion
    Dim Total As Factura.Total



    Public WriteOnly Property NombreXML() As String
        Set(ByVal value As String)
            pNombreXML = value
        End Set
    End Property

    Public WriteOnly Property Almacen() As Integer
        Set(ByVal value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Public WriteOnly Property aSerie() As String
        Set(ByVal value As String)
            pSerie = value
        End Set
    End Property

    Public WriteOnly Property aFolio() As String
        Set(ByVal value As String)
            pFolio = value
        End Set
    End Property

    Public WriteOnly Property aTipoDeDocumento() As String
        Set(ByVal value As String)
            pTipoDeDocumento = value
        End Set
    End Property

    Public WriteOnly Property aDetalle() As Object
        Set(ByVal value As Object)
            ' CType throws InvalidCastException unless the value is a two-dimensional Object
            ' array.
            pDetalle = CType(value, Object(,))
        End Set
    End Property

    Public WriteOnly Property aDetImpRet() As Object
        Set(ByVal value As Object)
            pDetImpRet = CType(value, Object()(,))
        End Set
    End Property
    Public WriteOnly Property aDetImpTra() As Object
        Set(ByVal value As Object)
            pDetImpTra = CType(value, Object()(,))
        End Set
    End Property

    Public WriteOnly Property aSubTotal() As Decimal
        Set(ByVal value As Decimal)
            pSubTotal = value
        End Set
    End Property

    Public WriteOnly Property aTotal() As Decimal
        Set(ByVal value As Decimal)
            pTotal = value
        End Set
    End Property

    ''' <summary>
    ''' The host reads this after SalirDeAddenda to tell a completed addendum ("OK") from an
    ''' abandoned one ("CANCELADO").
    ''' </summary>
    Public Property CodigoDeFin() As String
        Get
            Return pCodigoDeFin
        End Get
        Set(ByVal value As String)
            pCodigoDeFin = value
        End Set
    End Property

    ''' <summary>
    ''' The checks run in tab order and stop at the first failure, each showing one message. Only
    ''' when every check passes does it copy the grid, build the addendum, generate it, save it and
    ''' close.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim ProcesoEstaBien As Boolean = True
        '--------------- TIPO DE MONEDA -------------------
        If tbFolio.Text.Trim = "" Then
            ProcesoEstaBien = False
            MsgBox("Debe especificar el folio.", MsgBoxStyle.Information, "FOLIO")
        End If
        If ProcesoEstaBien Then
            If cmbMoneda.SelectedIndex = -1 Then
                ProcesoEstaBien = False
                MsgBox("Debe seleccionar un tipo de moneda.", MsgBoxStyle.Information, "TIPO DE MONEDA")
            End If
        End If
        If ProcesoEstaBien Then
            ' Only a value below one fails this check. Text that CDbl cannot convert throws
            ' here instead of showing a message.
            If CDbl(tbTipoDeCambio.Text) < 1 Then
                ProcesoEstaBien = False
                MsgBox("El tipo de cambio debe ser al menos $1.00", MsgBoxStyle.Information, "TIPO DE CAMBIO")
            End If
        End If

        '--------------- PROVEEDOR -------------------
        If ProcesoEstaBien Then
            If cmbTiposDeProveedor.SelectedIndex = -1 Then
                ProcesoEstaBien = False
                MsgBox("Debe seleccionar un tipo de proveedor.", MsgBoxStyle.Information, "TIPO DE PROVEEDOR")
            End If
        End If
        If ProcesoEstaBien Then
            If tbCodigo.Text.Trim = "" Then
                ProcesoEstaBien = False
                MsgBox("Debe especificar su número de código de proveedor", MsgBoxStyle.Information, "NUMERO DE CODIGO")
            End If
        End If
        ' This field may already hold TextoOrdenDeCompra, prefilled when a supplier type was
        ' chosen, so it can pass without the user typing anything.
        If ProcesoEstaBien Then
            If tbOrdenDeCompra.Text.Trim = "" Then
                ProcesoEstaBien = False
                MsgBox("El número de orden de compra no puede ir vacio.", MsgBoxStyle.Information, "ORDEN DE COMPRA")
            End If
        End If
        If ProcesoEstaBien Then
            If tbReferencia1.Text.Trim = "" Then
                ProcesoEstaBien = False
                MsgBox("La referencia1 no puede ir vacio.", MsgBoxStyle.Information, "REFERENCIA1")
            End If
        End If

        '--------------- PLANTA DE ENTREGA -------------------
        If ProcesoEstaBien Then
            If cmbCentrosDeDistribucion.SelectedIndex = -1 Then
                ProcesoEstaBien = False
                MsgBox("Debe seleccionar un centro de distribucion.", MsgBoxStyle.Information, "CENTRO DE DISTRIBUCION")
            End If
        End If
        If ProcesoEstaBien Then
            If cmbLocalidades.SelectedIndex = -1 Then
                ' A locality is required only when the list has items; an empty list from the
                ' Sociedad SAP lookup lets the process continue.
                If cmbLocalidades.Items.Count = 0 Then
                Else
                    ProcesoEstaBien = False
                    MsgBox("Debe seleccionar una localidad.", MsgBoxStyle.Information, "LOCALIDAD")
                End If
            End If
        End If
        If ProcesoEstaBien Then
            If cmbPlantas.SelectedIndex = -1 Then
                ' Same rule as for localities: an empty plant list is accepted, but a filled list
                ' with nothing chosen is not.
                If cmbPlantas.Items.Count = 0 Then
                Else
                    ProcesoEstaBien = False
                    MsgBox("Debe seleccionar una planta.", MsgBoxStyle.Information, "PLANTA")
                End If
            End If
        End If

        If ProcesoEstaBien Then
            Dim numElementos As Integer = 0

            ' The result is set to "OK" before the addendum is built and saved.
            pCodigoDeFin = "OK"
            Dim aAdda As New clsMiveRa

            ' This local array hides the field of the same name and follows the grid layout,
            ' indexed (column, row), not the gc_ layout. For example, 3 grid lines give an array
            ' of bounds (8, 2).
            Dim pDetalle(dgvDetalles.Columns.Count - 1, dgvDetalles.Rows.Count - 1) As Object
            For Renglon = 0 To dgvDetalles.Rows.Count - 1
                For Celda = 0 To dgvDetalles.Columns.Count - 1
                    pDetalle(Celda, Renglon) = dgvDetalles.Item(Celda, Renglon).Value
                Next
            Next

            ' The date goes through "yyyy-MM-dd" and back through CDate, which drops the time of
            ' day. Serie and folio are joined with one space, so serie "A" and folio "123" give "A
            ' 123". The arrTDM and arrCDDID indices are safe only because the checks above
            ' rejected a SelectedIndex of -1.
            numElementos = ArmarAddenda(tbTipoDeDocumento.Text.Trim, CDate(Format(dtpFecha.Value, "yyyy-MM-dd")), tbSerie.Text + " " + tbFolio.Text, tbOrdenDeCompra.Text, tbReferencia1.Text, tbReferencia2.Text, arrTDM(cmbMoneda.SelectedIndex), CDec(tbTipoDeCambio.Text), tbCodigo.Text, pDetalle, arrCDDID(cmbCentrosDeDistribucion.SelectedIndex), "", "", 0, CDec(tbSubTotal.Text), pDetImpRet, pDetImpTra, CDec(tbTotal.Text), Moneda, Factura, Moneda, Proveedor, Entrega, Detalle, Descuentos, Subtotal, Traslado, Retencion, Total)

            ' The sections ArmarAddenda just filled are passed here unchanged, then saved by the
            ' next call. CInt(pFolio) requires the folio to be numeric.
            Call aAdda.GenerarMiveRa(pServidor, pBaseDeDatos, pAlmacen, pNombreXML, pSerie, pFolio, Factura, Moneda, Proveedor, Entrega, Detalle, Descuentos, Subtotal, Traslado, Retencion, Total, "", "")
            numElementos = GrabarAddendaRenmeno(pSerie, CInt(pFolio), Factura, Moneda, Proveedor, Entrega, Detalle, Descuentos, Subtotal, Traslado, Retencion, Total)

            ' Raised only after generating and saving have both returned.
            RaiseEvent SalirDeAddenda()
        End If
    End Sub

    ''' <summary>
    ''' Unless ClickEnRegistrar is True, disposing the control resets the shown total and marks the
    ''' result "CANCELADO".
    ''' </summary>
    Private Sub ucMiveRa_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If ClickEnRegistrar = False Then
            tbTotal.Text = "0.00"
            pCodigoDeFin = "CANCELADO"
        End If
    End Sub

    Private Sub ucMiveRa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' The character is converted to upper case and then to its code. Code 27 is Escape, which
        ' cancels and closes.
        Dim pAsc As Short = CShort(Asc(UCase(e.KeyChar)))
        Select Case pAsc
            Case 27
                tbTotal.Text = "0.00"
                pCodigoDeFin = "CANCELADO"
                RaiseEvent SalirDeAddenda()
        End Select
    End Sub

    Private Sub ucMiveRa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cargando = False
    End Sub

    Private Function LeerInformacionAddendaRenmeno() As DataSet
        ' Returns the catalogue DataSet whose tables TDM, TDP and CDD feed the currency, supplier
        ' type and distribution centre combos.
        LeerInformacionAddendaRenmeno = (oAddendaRenmeno.DSInformacionAddendaRenmeno(pServidor))
    End Function

    Private Function LeerLocalidadesPorSociedadSAP(ByVal SociedadSAP As String) As DataSet
        ' The result must contain a table named "LXSS" with a "Localidad" column.
        LeerLocalidadesPorSociedadSAP = (oAddendaRenmeno.DSLocalidadesPorSS(pServidor, SociedadSAP))
    End Function

    Private Function LeerInformacionPlantasXLocalidadYSS(ByVal Localidad As String, SociedadSAP As String) As DataSet
        ' The result must contain a table named "PXLYSS" with "Nombre planta", "Secuencia" and the
        ' address and contact columns.
        LeerInformacionPlantasXLocalidadYSS = (oAddendaRenmeno.DSDireccionPlantasRenmenoPorLocalidadYSS(pServidor, Localidad, SociedadSAP))
    End Function


    ''' <summary>
    ''' Saves the addendum in this order: one header call, one call per article line, an optional
    ''' discount call, then the tax calls. Retentions ("R") and transfers ("T") share one running
    ''' sequence. For example, 2 retentions and 1 transfer are saved with sequences 0 and 1 for R
    ''' and 2 for T.
    ''' </summary>
    Private Function GrabarAddendaRenmeno(Serie As String, Folio As Integer, Factura As Factura, Moneda As Factura.Moneda, Proveedor As Factura.Proveedor, Entrega As Factura.Entrega, Detalle As Factura.Detalles.Detalle, Descuentos As Factura.Descuentos, Subtotal As Factura.Subtotal, Traslado As Factura.Traslados.Traslado, Retencion As Factura.Retenciones.Retencion, Total As Factura.Total) As Integer
        Dim i As Integer = 0
        Dim DSNew As DataSet
        Dim numRetenciones As Integer = 0
        DSNew = oAddendaRenmeno.DSRegistrarAddenda(pServidor, Folio, Serie, Factura.version, Factura.tipoDocumento, Factura.fecha, Factura.ordenCompra, Factura.referencia1, Factura.referencia2, Moneda.tipoMoneda, CDec(Moneda.tipoCambio), Moneda.importeConLetra, Proveedor.codigo, Entrega.plantaEntrega, Entrega.calle, Entrega.noExterior, Entrega.noInterior, Entrega.codigoPostal, CDec(Subtotal.importe), CDec(Total.importe))

        If IsNothing(Detalle) = False Then
            ' The loop length comes from noLineaArticulo alone, so every other detail array must
            ' have at least as many elements.
            For y = 0 To UBound(Detalle.noLineaArticulo)
                DSNew = oAddendaRenmeno.DSRegistrarAddenda02(pServidor, Folio, Serie, CInt(Detalle.noLineaArticulo(y)), Detalle.codigoArticulo(y), Detalle.descripcion(y), Detalle.unidad(y), CDec(Detalle.cantidad(y)), CDec(Detalle.precioSinIVA(y)), CDec(Detalle.precioConIVA(y)), CDec(Detalle.importeSinIVA(y)), CDec(Detalle.importeConIVA(y)))
            Next
        End If

        ' A discount is saved only when its tipo has been set.
        If IsNothing(Descuentos.tipo) = False Then
            DSNew = oAddendaRenmeno.DSRegistrarAddenda03(pServidor, Folio, Serie, Descuentos.tipo, Descuentos.descripcion, CDec(Descuentos.importe))
        End If

        If IsNothing(Retencion) = False Then
            For y = 0 To UBound(Retencion.tipo)
                DSNew = oAddendaRenmeno.DSRegistrarAddenda04(pServidor, Folio, numRetenciones, Serie, "R", Retencion.tipo(numRetenciones), CDec(Retencion.tasa(numRetenciones)), CDec(Retencion.importe(numRetenciones)))
                numRetenciones += 1
            Next
        End If

        If IsNothing(Traslado) = False Then
            For y = 0 To UBound(Traslado.tipo)
                DSNew = oAddendaRenmeno.DSRegistrarAddenda04(pServidor, Folio, numRetenciones, Serie, "T", Traslado.tipo(y), CDec(Traslado.tasa(y)), CDec(Traslado.importe(y)))
                numRetenciones += 1
            Next
        End If

        GrabarAddendaRenmeno = i
    End Function

    Private Sub CamposDeTexto_GotFocus(sender As Object, e As EventArgs) Handles tbFolio.GotFocus, tbSerie.GotFocus, tbTipoDeCambio.GotFocus, tbOrdenDeCompra.GotFocus, tbCodigo.GotFocus, tbReferencia2.GotFocus, tbReferencia1.GotFocus
        ' The late-bound backcolor call works on any sender that has that property. It highlights
        ' the focused field in yellow, and the LostFocus handler below sets it back to white.
        sender.backcolor = Color.Yellow
    End Sub

    Private Sub tbCodigo_LostFocus(sender As Object, e As EventArgs) Handles tbFolio.LostFocus, tbSerie.LostFocus, tbTipoDeCambio.LostFocus, tbOrdenDeCompra.LostFocus, tbCodigo.LostFocus, tbReferencia2.LostFocus, tbReferencia1.LostFocus
        sender.backcolor = Color.White
    End Sub

    ''' <summary>
    ''' Fills the combo and arrTDM in the same row order, so combo item i matches arrTDM(i). When
    ''' the TDM table has no rows, the combo and the array keep their previous contents.
    ''' </summary>
    Private Sub LLenarComboTiposDeMoneda(ByVal DS As DataSet)
        Dim renglon As Integer = 0
        If DS.Tables("TDM").Rows.Count > 0 Then
            cmbMoneda.Items.Clear()
            ReDim arrTDM(DS.Tables("TDM").Rows.Count - 1)
            renglon = 0
            For Each row As DataRow In DS.Tables("TDM").Rows
                cmbMoneda.Items.Add(row("Descripcion"))
                arrTDM(renglon) = CStr(row("TipoMoneda"))
                renglon += 1
            Next
        End If
    End Sub

    Private Sub LlenarComboTiposDeProveedor(DS As DataSet)
        Dim renglon As Integer = 0
        If DS.Tables("TDP").Rows.Count > 0 Then
            cmbTiposDeProveedor.Items.Clear()
            ReDim arrTDP(DS.Tables("TDP").Rows.Count - 1)
            renglon = 0
            For Each row As DataRow In DS.Tables("TDP").Rows
                cmbTiposDeProveedor.Items.Add(row("Descripcion"))
                arrTDP(renglon) = CStr(row("TipoDeProveedor"))
                renglon += 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each row adds one combo item and two entries at the same index: its ID in arrCDDID and its
    ''' Sociedad SAP in arrCDDSS.
    ''' </summary>
    Private Sub LlenarComboCentrosDeDistribucion(ByVal DS As DataSet)
        Dim renglon As Integer = 0
        If DS.Tables("CDD").Rows.Count > 0 Then
            cmbCentrosDeDistribucion.Items.Clear()
            ReDim arrCDDID(DS.Tables("CDD").Rows.Count - 1)
            ReDim arrCDDSS(DS.Tables("CDD").Rows.Count - 1)
            renglon = 0
            For Each row As DataRow In DS.Tables("CDD").Rows
                cmbCentrosDeDistribucion.Items.Add(row("CentroDeDistribucion"))
                arrCDDID(renglon) = CStr(row("ID"))
                arrCDDSS(renglon) = CStr(row("Sociedad SAP"))
                renglon += 1
            Next
        End If
    End Sub

    Private Sub btnAceptar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles btnAceptar.KeyPress
        Dim pAsc As Short = CShort(Asc(UCase(e.KeyChar)))
        Select Case pAsc
            Case 27
                RaiseEvent SalirDeAddenda()
        End Select
    End Sub

  
    ''' <summary>
    ''' The host calls this after setting the properties. Catalogues load first, then LimpiarCampos
    ''' wipes every field, then serie, folio, document type, grid and totals are refilled from the
    ''' properties. Reversing this order would erase what was just loaded. The format turns 1234.5
    ''' into "$1,234.50".
    ''' </summary>
    Public Sub InicializarControl()
        DS = LeerInformacionAddendaRenmeno()
        dtpFecha.Value = Now
        LLenarComboTiposDeMoneda(DS)
        LlenarComboTiposDeProveedor(DS)
        LlenarComboCentrosDeDistribucion(DS)
        LimpiarCampos()
        tbSerie.Text = pSerie.Trim
        tbFolio.Text = pFolio.Trim
        tbTipoDeDocumento.Text = pTipoDeDocumento.Trim
        LlenarGridDetalle()
        tbSubTotal.Text = Format(pSubTotal, "$###,###,###,##0.00")
        tbTotal.Text = Format(pTotal, "$###,###,###,##0.00")
    End Sub

    ''' <summary>
    ''' cmbLocalidades and tbSociedadSAP are not reset here. Their contents stay until a
    ''' distribution centre is chosen again.
    ''' </summary>
    Private Sub LimpiarCampos()
        tbTipoDeDocumento.Text = ""
        tbSerie.Text = ""
        tbFolio.Text = ""
        dtpFecha.Value = Now
        cmbMoneda.SelectedIndex = -1
        ' Setting the text fires tbTipoDeCambio_TextChanged, which passes the box to
        ' ValidaQueElTextoNoQuedeVacio.
        tbTipoDeCambio.Text = ""

        cmbTiposDeProveedor.SelectedIndex = -1
        tbCodigo.Text = ""
        tbOrdenDeCompra.Text = ""
        tbReferencia1.Text = ""
        tbReferencia2.Text = ""
        lblAccionOrdenDeCompra.Text = ""
        lblAccionReferencia.Text = ""

        cmbCentrosDeDistribucion.SelectedIndex = -1
        cmbPlantas.SelectedIndex = -1
        tbDireccion.Text = ""
        tbEnlaceCXP1.Text = ""
        tbCorreo1.Text = ""
        tbEnlaceCXP2.Text = ""
        tbCorreo2.Text = ""

        dgvDetalles.Rows.Clear()
        tbSubTotal.Text = "0.00"
        tbTotal.Text = "0.00"
        tbRetenciones.Text = "0.00"
        tbTransferencias.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Maps pDetalle fields to grid columns: 0→0, 1→1, 3→2, 5→3, 4→4, 10→5, 7→6, 11→7, 12→8. Fields
    ''' 16 and 17 are summed into the retention and transfer totals, and all other fields are
    ''' skipped. For example, field-16 values of 10 and 5.50 on two lines show "$15.50".
    ''' </summary>
    Private Sub LlenarGridDetalle()
        Dim arrRenglon(9) As String

        ' These locals hide the class-level fields of the same names, so the sums affect only the
        ' two text boxes below.
        Dim Retenciones As Decimal = 0.0
        Dim Traslados As Decimal = 0.0

        dgvDetalles.Rows.Clear()
        For Renglon = 0 To UBound(pDetalle, 2)
            ' An empty row is added first so that the cells of this row can then be set by index.
            dgvDetalles.Rows.Add(arrRenglon)
            For Campo = 0 To UBound(pDetalle, 1)
                Select Case Campo
                    Case 0 'No Prod
                        dgvDetalles.Item(0, Renglon).Value = pDetalle(0, Renglon)
                    Case 1 'Código
                        dgvDetalles.Item(1, Renglon).Value = pDetalle(1, Renglon)
                    Case 3 'Descripción
                        dgvDetalles.Item(2, Renglon).Value = pDetalle(3, Renglon)
                    Case 5 'Unidad
                        dgvDetalles.Item(3, Renglon).Value = pDetalle(5, Renglon)
                    Case 4 'Cantidad
                        dgvDetalles.Item(4, Renglon).Value = pDetalle(4, Renglon)
                    Case 10 'Precio sin IVA
                        dgvDetalles.Item(5, Renglon).Value = pDetalle(gc_PrecioXUnidadSI, Renglon)
                    Case 7 'Precio con IVA
                        dgvDetalles.Item(6, Renglon).Value = pDetalle(7, Renglon)
                    Case 11 'Importe sin IVA
                        dgvDetalles.Item(7, Renglon).Value = pDetalle(gc_TotalSI, Renglon)
                    Case 12 'Importe con IVA
                        dgvDetalles.Item(8, Renglon).Value = pDetalle(gc_Total, Renglon)
                    Case 16
                        ' The late-bound += needs every value in this field to convert to a
                        ' number.
                        Retenciones += pDetalle(16, Renglon)
                    Case 17
                        Traslados += pDetalle(gc_ImpTra, Renglon)
                End Select
            Next
        Next
        tbRetenciones.Text = Format(Retenciones, "$###,###,###,##0.00")
        tbTransferencias.Text = Format(Traslados, "$###,###,###,##0.00")
    End Sub

    Private Sub cmbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMoneda.SelectedIndexChanged
        ' Finds the DS row for the chosen currency code and shows its TipoDeCambio with a "$" and
        ' thousands separators. btnAceptar_Click later converts this text back with CDbl and CDec.
        For Each row As DataRow In DS.Tables("TDM").Rows
            If row("TipoMoneda") = arrTDM(cmbMoneda.SelectedIndex) Then
                tbTipoDeCambio.Text = Format(row("TipoDeCambio"), "$###,###,###,##0.00")
                Exit For
            End If
        Next
    End Sub

    Private Sub cmbTiposDeProveedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTiposDeProveedor.SelectedIndexChanged
        For Each row As DataRow In DS.Tables("TDP").Rows
            ' Fills the two action labels and prefills the order and reference 1 boxes, replacing
            ' whatever the user had typed.
            If row("TipoDeProveedor") = arrTDP(cmbTiposDeProveedor.SelectedIndex) Then
                lblAccionOrdenDeCompra.Text = row("AccionOrdenDeCompra").ToString.Trim
                tbOrdenDeCompra.Text = row("TextoOrdenDeCompra").ToString.Trim
                lblAccionReferencia.Text = row("AccionReferencia1").ToString.Trim
                tbReferencia1.Text = row("TextoReferencia1").ToString.Trim
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' This starts the cascade: the chosen centre sets Sociedad SAP, which reloads localities, and
    ''' a chosen locality then reloads plants. cmbPlantas is not cleared here, so the previous plant
    ''' list stays until a locality is chosen.
    ''' </summary>
    Private Sub cmbCentrosDeDistribucion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCentrosDeDistribucion.SelectedIndexChanged
        tbSociedadSAP.Text = arrCDDSS(cmbCentrosDeDistribucion.SelectedIndex)
        DSL = LeerLocalidadesPorSociedadSAP(tbSociedadSAP.Text)
        Dim renglon As Integer = 0
        ' When no localities come back, the previous list and arrLOC stay as they were.
        If DSL.Tables("LXSS").Rows.Count > 0 Then
            ReDim arrLOC(DSL.Tables("LXSS").Rows.Count - 1)
            cmbLocalidades.Items.Clear()
            renglon = 0
            For Each row As DataRow In DSL.Tables("LXSS").Rows
                cmbLocalidades.Items.Add(row("Localidad"))
                arrLOC(renglon) = CStr(row("Localidad"))
                renglon += 1
            Next
        End If
    End Sub

    Private Sub cmbLocalidades_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLocalidades.SelectedIndexChanged
        ' The plant lookup uses the locality's displayed text and the Sociedad SAP box, so both
        ' must already be set.
        DSPlantas = LeerInformacionPlantasXLocalidadYSS(cmbLocalidades.Text, tbSociedadSAP.Text)
        Dim renglon As Integer = 0
        If DSPlantas.Tables("PXLYSS").Rows.Count > 0 Then
            ReDim arrPLA(DSPlantas.Tables("PXLYSS").Rows.Count - 1)
            cmbPlantas.Items.Clear()
            renglon = 0
            For Each row As DataRow In DSPlantas.Tables("PXLYSS").Rows
                cmbPlantas.Items.Add(row("Nombre planta"))
                ' Plants are matched later by Secuencia, not by name, so two plants with the same
                ' name stay distinct.
                arrPLA(renglon) = CStr(row("Secuencia"))
                renglon += 1
            Next
        End If
    End Sub

    Private Sub cmbPlantas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPlantas.SelectedIndexChanged
        ' DSPlantas must already be loaded, which happens only after a locality has been chosen.
        For Each row As DataRow In DSPlantas.Tables("PXLYSS").Rows
            If row("Secuencia") = arrPLA(cmbPlantas.SelectedIndex) Then
                tbDireccion.Text = row("Direccion").ToString.Trim
                tbEnlaceCXP1.Text = row("EnlaceCXP").ToString.Trim
                tbCorreo1.Text = row("Correo").ToString.Trim
                tbEnlaceCXP2.Text = row("EnlaceCXP2").ToString.Trim
                tbCorreo2.Text = row("Correo2").ToString.Trim
                Exit For
            End If
        Next
    End Sub

    Private Sub tbTipoDeCambio_TextChanged(sender As Object, e As EventArgs) Handles tbTipoDeCambio.TextChanged
        ' Runs on every change to the text, including the changes made by LimpiarCampos and by the
        ' currency handler.
        Call oProcGenerales.ValidaQueElTextoNoQuedeVacio(sender)
    End Sub


End Class

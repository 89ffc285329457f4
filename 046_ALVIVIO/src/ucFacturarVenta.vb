Imports System.Data.OleDb

''' <summary>
''' Facturas > Facturar ticket, written from its menu handler (FacFacturarTicket_Click) and the
''' screens that already invoice (056 ucCaja.GenerarFactura, 009 ucCXCDiaria): a sale is looked up
''' by its number, its lines and its customer's tax data are shown, and Facturar issues its CFDI
''' 4.0 through 059's clsFactura40.GenerarCFDI40 (built, sealed, stamped, its XML kept and printed
''' through 067), in the program's own test-invoicing mode (gFacturacionDePrueba) as the other
''' callers pass it; the invoice's files are then kept with it (127 clsLevantaPDFyXML).
''' </summary>
Public Class ucFacturarVenta

    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    Dim pDGyCP As DataSet = Nothing
    Dim pAlmacen As Integer = 0
    Dim pUsuario As String = ""
    ' The sale found by the last search; 0 when none is shown.
    Dim IdVentaE As Integer = 0

    Dim oMantOpCaja As New clsAVI7N.clsMantOpCaja
    Dim oMantClientes As New clsAVI7N.clsMantClientes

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

    Public WriteOnly Property DGyCP As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property

    Public WriteOnly Property Usuario As String
        Set(value As String)
            pUsuario = value
        End Set
    End Property

    Public Sub InicializarControl()
        LimpiarPantalla()
        tbVenta.Text = ""
        tbVenta.Select()
    End Sub

    Private Sub LimpiarPantalla()
        IdVentaE = 0
        For Each Campo As TextBox In {tbFecha, tbCliente, tbNombre, tbRFC, tbRegimenFiscal, tbCodigoPostal, tbUsoCFDI, tbTotal}
            Campo.Text = ""
        Next
        dgvProductos.Rows.Clear()
        btnFacturar.Enabled = False
    End Sub

    Private Sub tbVenta_KeyDown(sender As Object, e As KeyEventArgs) Handles tbVenta.KeyDown
        If e.KeyCode = Keys.Enter Then btnBuscar.PerformClick()
    End Sub

    ''' <summary>
    ''' Shows the sale typed (sp_DatosVenta: one row per line with its header; the lines with their
    ''' VAT, as the total) and its customer's tax data (sp_DatosCliente). A sale of another branch
    ''' or a cancelled one is not offered.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LimpiarPantalla()
        If Not IsNumeric(tbVenta.Text.Trim) Then
            MsgBox("Capture el numero de la venta a facturar.", MsgBoxStyle.Exclamation, "FACTURAR TICKET")
            tbVenta.Select()
            Exit Sub
        End If
        Dim Cliente As Integer = 0
        Dim Total As Decimal = 0
        Using rsVenta As OleDbDataReader = oMantOpCaja.DatosVenta(pBaseDeDatos, pServidor, CInt(tbVenta.Text.Trim))
            If Not rsVenta.Read() Then
                MsgBox("La venta " & tbVenta.Text.Trim & " no existe.", MsgBoxStyle.Exclamation, "FACTURAR TICKET")
                Exit Sub
            End If
            If rsVenta("Almacen") <> pAlmacen Then
                MsgBox("La venta " & tbVenta.Text.Trim & " no pertenece a este almacen.", MsgBoxStyle.Exclamation, "FACTURAR TICKET")
                Exit Sub
            End If
            If CBool(rsVenta("Operacion cancelada")) Then
                MsgBox("La venta " & tbVenta.Text.Trim & " esta cancelada. NO PUEDE FACTURARSE.", MsgBoxStyle.Exclamation, "FACTURAR TICKET")
                Exit Sub
            End If
            IdVentaE = rsVenta("IdVentaE")
            tbFecha.Text = Format(rsVenta("FechaDeVenta"), "dd/MM/yyyy HH:mm")
            Cliente = If(IsDBNull(rsVenta("Cliente")), 0, rsVenta("Cliente"))
            Total = rsVenta("ImporteVenta")
            Do
                If Not IsDBNull(rsVenta("Producto")) Then
                    dgvProductos.Rows.Add(rsVenta("Producto"), rsVenta("Descripcion"), rsVenta("Cantidad"),
                                          Format(rsVenta("Precio unitario con impuestos"), "#,##0.00"), Format(rsVenta("Importe de venta con impuestos"), "#,##0.00"))
                End If
            Loop While rsVenta.Read()
        End Using
        tbTotal.Text = Format(Total, "#,##0.00")
        tbCliente.Text = Cliente
        If Cliente > 0 Then
            Using rsCliente As OleDbDataReader = oMantClientes.ConsultaDatosClientes(pBaseDeDatos, pServidor, Cliente)
                If rsCliente.Read() Then
                    tbNombre.Text = rsCliente("Nombre").ToString.Trim
                    tbRFC.Text = rsCliente("RFC").ToString.Trim
                    tbRegimenFiscal.Text = rsCliente("ClaveRegimenFiscal").ToString.Trim
                    tbCodigoPostal.Text = rsCliente("CodigoPostal").ToString.Trim
                    tbUsoCFDI.Text = rsCliente("UsoCFDI").ToString.Trim
                End If
            End Using
        End If
        btnFacturar.Enabled = True
        btnFacturar.Select()
    End Sub

    ''' <summary>
    ''' Issues the sale's income invoice ("I") as 056's till does, with the program's
    ''' test-invoicing setting as its demonstration mode; errors and warnings are shown as there.
    ''' </summary>
    Private Sub btnFacturar_Click(sender As Object, e As EventArgs) Handles btnFacturar.Click
        If IdVentaE = 0 Then Exit Sub
        Dim IdFacturaE As Integer = 0
        Dim NombrePDF As String = "", ArchivoPDF As String = "", NombreXML As String = "", ArchivoXML As String = ""
        Dim NombreCPDF As String = "", ArchivoCPDF As String = "", NombreCXML As String = "", ArchivoCXML As String = ""
        Dim Codigo As String = "", Mensaje As String = "", Serie As String = "", Folio As String = ""
        Dim oFactura40 As New clsFactura.clsFactura40
        Dim Generada As Boolean = oFactura40.GenerarCFDI40(pServidor, pBaseDeDatos, IdVentaE, "I", gFacturacionDePrueba, "",
                                                            IdFacturaE, NombrePDF, ArchivoPDF, NombreXML, ArchivoXML,
                                                            NombreCPDF, ArchivoCPDF, NombreCXML, ArchivoCXML,
                                                            False, False, False, Codigo, Mensaje, Serie, Folio)
        If Codigo.Trim > "" Then
            If Codigo = "WARNING" Then
                MsgBox("Mensaje de advertencia: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ADVERTENCIA")
            Else
                MsgBox("Codigo de error: [" & Codigo.Trim & "]. Mensaje de error: [" & Mensaje & "]", MsgBoxStyle.OkOnly, "ERROR AL GENERAR FACTURA ELECTRONICA")
            End If
        End If
        If Generada Then
            Dim oLevantarPDFXML As New clsLevantaPDFXML.clsLevantaPDFyXML
            With oLevantarPDFXML
                .BaseDeDatos = pBaseDeDatos
                .Servidor = pServidor
                .IdFacturaE = IdFacturaE
                .IdAbonoE = 0
                .NombrePDF = NombrePDF
                .ArchivoPDF = ArchivoPDF
                .NombreXML = NombreXML
                .ArchivoXML = ArchivoXML
                .Actualizar = True
            End With
            MsgBox("La venta " & IdVentaE & " quedo facturada con la SERIE:[" & Serie & "] FOLIO:[" & Folio & "].", MsgBoxStyle.Information, "FACTURAR TICKET")
            InicializarControl()
        End If
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ParentForm.Close()
    End Sub

End Class

Imports System.Data.OleDb
Partial Public Class ucCaja
    Inherits System.Windows.Forms.UserControl

    Private Sub CargaCotizacionAVenta()
        Dim lgCotizacion As Integer = 0
        Dim lgOrdenDeCompra As String
        Dim lgAlmacen As Integer

        Dim lgHoraOrden As Date = Nothing
        Dim lgMoneda As Object
        Dim lgTipoDeCambio As Decimal
        Dim lgImporte As Decimal
        Dim lgImporteMN As Decimal
        Dim lgCliente As String
        Dim lgObservaciones As String

        ' Both credit figures go back to zero on every load, even before the quote is found.
        LimiteDeCredito = 0
        Disponible = 0


        ' Text that is not numeric leaves the quote number at zero, and the lookup still runs with
        ' zero.
        If IsNumeric(Me.tbCotizacionRegistrada.Text) Then
            lgCotizacion = Me.tbCotizacionRegistrada.Text
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim MiDataReader As OleDbDataReader
        MiDataReader = BuscarInformacionDeCotizacion(pBaseDeDatos, pServidor, lgCotizacion)
        ' An empty result skips the whole sale step and only shows the warning below.
        If MiDataReader.HasRows Then
            MiDataReader.Read()
            Dim lgFechaDeCotizacion As Date = Nothing
            Dim lgHoraCotizacion As Date = Nothing
            lgFechaDeCotizacion = MiDataReader.Item("Fecha de cotizacion")
            lgAlmacen = CInt(MiDataReader.Item("Almacen"))
            ' The typed quote number is replaced with the value stored in the row.
            lgCotizacion = MiDataReader.Item("Cotizacion")
            lgHoraCotizacion = CDate(MiDataReader.Item("Hora de cotizacion"))
            lgOrdenDeCompra = MiDataReader.Item("OrdenDeCompra").ToString.Trim
            lgCliente = MiDataReader.Item("Cliente").ToString.Trim
            lgMoneda = MiDataReader.Item("Moneda")
            lgTipoDeCambio = MiDataReader.Item("TipoCambio")
            lgImporte = MiDataReader.Item("ImporteCotizacion")
            lgImporteMN = MiDataReader.Item("ImporteCotizacionMN")
            lgObservaciones = MiDataReader.Item("Observaciones").ToString.Trim
            ' pIdVentaE is read right after this call, so the value it holds at that point chooses
            ' which sale's lines fill the screen.
            MoverRegistroDeCotizacionAVenta()
            Dim miDataSet As New DataSet
            miDataSet = oMantOpCaja.DSDatosVentaYVentaDetalle(pBaseDeDatos, pServidor, pIdVentaE)
            'Revisaremos si se logro hacer venta
            If miDataSet.Tables.Count > 0 Then
                ' The quote date goes in with the dataset; taxes and sub-products are then filled
                ' from the same dataset.
                MoverDatosVentaDetalleAlFormulario(miDataSet, lgFechaDeCotizacion)
                MoverDatosImpuestosPorProducto(miDataSet)
                MoverDatosSubProductoPorProducto(miDataSet)
                ' Item entry is locked only when the dataset has at least one table; otherwise the
                ' screen stays editable. The sale is left ready to register, with its grid and buttons.
                Me.tbCaptura.Enabled = False
                HabilitaBotonesYGrid(True)
                Me.btnRegistrar.Select()


                Me.btnRegistrar.Focus()
            End If
        Else
            MsgBox("No se encontro la cotizacion solicitada", MsgBoxStyle.Exclamation, "COTIZACION NO ENCONTRADA")

        End If
        MiDataReader.Close()
        ' Runs after both branches, so the normal cursor returns whether or not the quote was
        ' found.
        Me.Cursor = Cursors.Default
    End Sub
    Public Sub CargarPelicula()

    End Sub
End Class

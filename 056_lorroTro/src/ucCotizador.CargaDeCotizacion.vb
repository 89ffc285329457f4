Imports System.Drawing.Printing
Imports System.Data
Imports System.Data.OleDb

Partial Public Class ucCotizador
    Inherits System.Windows.Forms.UserControl

    'Aqui guardamos las propiedades del cliente seleccionado

    Private Sub CargaCotizacionACotizacion(ByVal CotizacionRegistrada As Integer)

        ' The quantities of the detail rows, added up once they are loaded, for tbArticulos.
        Dim pSubTotal As Decimal = 0.0

        LimiteDeCredito = 0.0
        Disponible = 0.0

        Me.Cursor = Cursors.WaitCursor

        Dim rPedidosRegistrados As OleDbDataReader = BuscarInformacionDeCotizacion(pBaseDeDatos, pServidor, CotizacionRegistrada)

        ' When the id has no header row, the buttons are left as they were and the cursor is
        ' restored.
        If rPedidosRegistrados.HasRows = True Then

            ' Only the first header row is read and moved to the form.
            rPedidosRegistrados.Read()
            MoverDatosCotizacionAlFormulario(rPedidosRegistrados)

            Dim oTablasCotizacion As DataSet = New DataSet
            oTablasCotizacion.Tables.Add("CotizacionD")
            oTablasCotizacion.Tables.Add("CotizacionI")

            Dim DatosCotizacionDetalle As OleDbDataReader = Nothing
            Dim DatosCotizacionImpuestos As OleDbDataReader = Nothing

            ' These queries use pIdCotizacionE rather than the parameter, so they depend on that
            ' field already holding the reloaded quotation's id.
            DatosCotizacionDetalle = oMantCotizaciones.DatosCotizacionDetalle(pBaseDeDatos, pServidor, pIdCotizacionE)
            DatosCotizacionImpuestos = oMantCotizaciones.ImpuestosCotizacion(pBaseDeDatos, pServidor, pIdCotizacionE)

            ' Load is skipped for an empty reader, which leaves the table with no rows, so the
            ' later row-count checks do not call the fill methods.
            If DatosCotizacionDetalle.HasRows Then
                oTablasCotizacion.Tables("CotizacionD").Load(DatosCotizacionDetalle)
            End If

            If DatosCotizacionImpuestos.HasRows Then
                oTablasCotizacion.Tables("CotizacionI").Load(DatosCotizacionImpuestos)
            End If

            If oTablasCotizacion.Tables.Contains("CotizacionD") = True Then
                If oTablasCotizacion.Tables("CotizacionD").Rows.Count > 0 Then
                    MoverDatosCotizacionDetalleAlFormulario(oTablasCotizacion)
                    pSubTotal = oTablasCotizacion.Tables("CotizacionD").Compute("SUM(Cantidad)", "")
                End If
            End If

            If oTablasCotizacion.Tables.Contains("CotizacionI") = True Then
                If oTablasCotizacion.Tables("CotizacionI").Rows.Count > 0 Then
                    MoverDatosImpuestosPorProducto(oTablasCotizacion)

                End If
            End If
            ControlesCotizacionRecuperada()
            tbArticulos.Text = Format(pSubTotal, "###,###,###,##0.000")
            btnNuevaCotizacion.Enabled = False
            btnImprimir.Enabled = True
            btnRegistrar.Enabled = True
            btnCancelar.Enabled = True

        End If

        rPedidosRegistrados.Close()

        Me.Cursor = Cursors.Default


    End Sub

    Public Sub CargarPelicula()
    End Sub


End Class

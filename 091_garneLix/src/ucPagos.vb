Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports clsAVI7N

''' <summary>
''' Loads the payments of one sale, plus the rows tied to the payment the user enters, and shows
''' them in two grids. Setting ShowInformation to True runs the whole path, so Servidor, BaseDeDatos
''' and IdVentaE must be assigned before it. DSPagosYDocumentos fills one DataSet with the tables
''' Pagos and Documentos. MoverPagosAPantalla copies Pagos into dgvPagos, and
''' MoverDocumentosAPantalla filters Documentos by SecActual into dgvDocumentos. Entering a cell of
''' dgvPagos sets SecActual from that row's fourth column and refreshes the lower grid from the DS
''' that MuestraInformacion stored.
''' </summary>
Public Class ucPagos

    Dim oMantPagos As New clsALVIVIO.clsMantPagos
    Dim ColActual As Integer = 0
    Dim RowActual As Integer = 0
    ''' <summary>
    ''' Consecutivo of the payment whose documents are shown; it stays 0 until a dgvPagos cell is
    ''' entered whose row holds a numeric value in column 3, so the first load filters Documentos on
    ''' Consecutivo = 0.
    ''' </summary>
    Dim SecActual As Integer = 0
    ''' <summary>
    ''' Assigned by MuestraInformacion and read by both Mover methods, and again on every dgvPagos
    ''' cell change.
    ''' </summary>
    Dim DS As DataSet

    ''' <summary>
    ''' Indexes of the dgvPagos columns in the order the designer adds them; gp_Columnas is their
    ''' count, 16.
    ''' </summary>
    Private Const gp_Almacen As Integer = 0
    Private Const gp_Caja As Integer = 1
    Private Const gp_Operacion As Integer = 2
    Private Const gp_Secuencia As Integer = 3
    Private Const gp_FecProg As Integer = 4
    Private Const gp_TotAPagar As Integer = 5
    Private Const gp_MN As Integer = 6
    Private Const gp_Vales As Integer = 7
    Private Const gp_ME As Integer = 8
    Private Const gp_TpoDeMoneda As Integer = 9
    Private Const gp_TpoDeCambio As Integer = 10
    Private Const gp_ImporteME As Integer = 11
    Private Const gp_Documentos As Integer = 12
    Private Const gp_DocInternos As Integer = 13
    Private Const gp_TotalPagado As Integer = 14
    Private Const gp_Facturado As Integer = 15
    Private Const gp_Columnas As Integer = 16

    ''' <summary>
    ''' Indexes of the five dgvDocumentos columns, gd_Numero being the hidden one.
    ''' </summary>
    Private Const gd_Metodo As Integer = 0
    Private Const gd_Institucion As Integer = 1
    Private Const gd_Documento As Integer = 2
    Private Const gd_Valor As Integer = 3
    Private Const gd_Numero As Integer = 4
    Private Const gd_Columnas As Integer = 5

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pIdVentaE As Integer = 0
    Private pShow As Boolean = False

    Public WriteOnly Property Servidor As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property
    Public WriteOnly Property IdVentaE As Integer
        Set(ByVal value As Integer)
            pIdVentaE = value
        End Set
    End Property
    Public WriteOnly Property ShowInformation As Boolean
        Set(ByVal value As Boolean)
            pShow = value
            If pShow Then
                ' Assigning False does nothing; only True queries the database and fills the
                ' grids.
                MuestraInformacion()
            End If
        End Set
    End Property

    Private Sub MuestraInformacion()
        DS = DSPagosYDocumentos()
        ' With no payment rows neither grid is touched.
        If DS.Tables("Pagos").Rows.Count > 0 Then
            MoverPagosAPantalla()
            MoverDocumentosAPantalla()
        End If
    End Sub
    Private Function DSPagosYDocumentos() As DataSet
        Dim DS As New DataSet
        Dim cn As New SqlClient.SqlConnection
        ' Both assignments come before PrepararConexion, whose result is used only as the
        ' connection string of cn2.
        BDD = pBaseDeDatos
        SRV = pServidor
        PrepararConexion(cn)
        Using cn2 As New SqlConnection(cn.ConnectionString)
            Dim da As New SqlClient.SqlDataAdapter
            Dim cm As New SqlClient.SqlCommand()
            cm.Connection = cn2
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "sp_DatosPagos"
            cm.Parameters.Add("@IdVentaE", SqlDbType.Int).Value = pIdVentaE
            da.SelectCommand = cm
            ' Fill opens cn2 and closes it again when it finds it closed, so no explicit Open is
            ' needed.
            da.Fill(DS, "Pagos")

            ' The same command is reused, so the second procedure also receives @IdVentaE; the
            ' Using block disposes cn2 as Return leaves it.
            cm.CommandText = "sp_DatosDocumentosDeVenta"
            da.SelectCommand = cm
            da.Fill(DS, "Documentos")
            Return DS
        End Using
    End Function

    Private Sub MoverPagosAPantalla()
        dgvPagos.Rows.Clear()
        For Each row As DataRow In DS.Tables("Pagos").Rows
            dgvPagos.Rows.Add()
            dgvPagos.Item(0, dgvPagos.RowCount - 1).Value = row.Item("Almacen")
            dgvPagos.Item(1, dgvPagos.RowCount - 1).Value = row.Item("Caja")
            dgvPagos.Item(2, dgvPagos.RowCount - 1).Value = row.Item("Operacion")
            dgvPagos.Item(3, dgvPagos.RowCount - 1).Value = row.Item("Consecutivo")
            dgvPagos.Item(4, dgvPagos.RowCount - 1).Value = row.Item("Fecha programada")
            ' Amounts are stored as formatted text, e.g. 1234.5 becomes $1,234.50, so the N2 cell
            ' styles don't apply to them; Total pagado keeps its raw value and is formatted by N2.
            dgvPagos.Item(5, dgvPagos.RowCount - 1).Value = Format(row.Item("Total a pagar"), "$###,###,###,##0.00")
            dgvPagos.Item(6, dgvPagos.RowCount - 1).Value = Format(row.Item("Importe"), "$###,###,###,##0.00")
            dgvPagos.Item(7, dgvPagos.RowCount - 1).Value = Format(row.Item("Importe en vales"), "$###,###,###,##0.00")
            dgvPagos.Item(8, dgvPagos.RowCount - 1).Value = Format(row.Item("Importe en moneda extranjera"), "$###,###,###,##0.00")
            dgvPagos.Item(9, dgvPagos.RowCount - 1).Value = row.Item("DescripcionTipoDeMoneda")
            dgvPagos.Item(gp_TpoDeCambio, dgvPagos.RowCount - 1).Value = row.Item("Valor de cambio venta").ToString.Trim
            dgvPagos.Item(gp_ImporteME, dgvPagos.RowCount - 1).Value = Format(row.Item("Valor de cambio"), "$###,###,###,##0.00")
            dgvPagos.Item(gp_Documentos, dgvPagos.RowCount - 1).Value = Format(row.Item("Importe en documentos"), "$###,###,###,##0.00")
            dgvPagos.Item(gp_DocInternos, dgvPagos.RowCount - 1).Value = Format(row.Item("Importe en documentos internos"), "$###,###,###,##0.00")
            dgvPagos.Item(gp_TotalPagado, dgvPagos.RowCount - 1).Value = row.Item("Total pagado")
            ' Facturado is always set unchecked here.
            dgvPagos.Item(gp_Facturado, dgvPagos.RowCount - 1).Value = False
        Next
    End Sub
    Private Sub MoverDocumentosAPantalla()
        Dim RowsDG() As DataRow
        ' Filters by the current payment, e.g. SecActual 3 gives the expression Consecutivo = 3.
        RowsDG = DS.Tables("Documentos").Select("Consecutivo = " & SecActual.ToString)

        ' Clearing first leaves only the selected payment's rows.
        dgvDocumentos.Rows.Clear()
        For Each row As DataRow In RowsDG
            dgvDocumentos.Rows.Add()
            dgvDocumentos.Item(0, dgvDocumentos.RowCount - 1).Value = row("MetodoDePago").ToString.Trim
            dgvDocumentos.Item(1, dgvDocumentos.RowCount - 1).Value = row("Institucion").ToString.Trim
            dgvDocumentos.Item(2, dgvDocumentos.RowCount - 1).Value = row("Documento").ToString.Trim
            ' The raw value, shown with two decimals by the column's N2 style.
            dgvDocumentos.Item(3, dgvDocumentos.RowCount - 1).Value = row("Valor")
            dgvDocumentos.Item(4, dgvDocumentos.RowCount - 1).Value = row("NumeroDeInstitucion")
        Next

    End Sub

    Private Sub ucPagos_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Height / 2 is floating division rounded on assignment; for a height of 306 the first
        ' grid gets 153, and the second starts at 153 with a height of 131.
        dgvPagos.Height = Me.Height - Me.Height / 2
        dgvPagos.Width = Me.Width - 3
        dgvDocumentos.Top = Me.Height / 2
        dgvDocumentos.Height = Me.Height - 175
        dgvDocumentos.Width = Me.Width - 3
    End Sub

    Private Sub dgvPagos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPagos.CellEnter
        RowActual = e.RowIndex
        ' A row whose column 3 isn't numeric leaves SecActual and the lower grid as they were;
        ' CellEnter fires for every cell entered, so moving within a row reloads the same
        ' documents.
        If IsNumeric(dgvPagos.Item(3, e.RowIndex).Value) Then
            SecActual = dgvPagos.Item(3, e.RowIndex).Value
            MoverDocumentosAPantalla()
        End If
    End Sub
End Class

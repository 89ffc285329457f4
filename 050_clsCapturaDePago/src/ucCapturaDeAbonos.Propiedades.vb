Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Strings

Partial Public Class ucCapturaDeAbonos
    Inherits System.Windows.Forms.UserControl

#Region "Controles"
    Friend WithEvents pbG3S As System.Windows.Forms.PictureBox
#End Region

#Region "Atributos"
    'Servidor
    'Base de Datos
    'Almacen
    'Tipo de Documento
    'Datos Generales de Compra y condiciones de pago
    'Moneda Nacional
    'Moneda de Compra
    'Tipo de Cambio
    'Proveedor
    'Id de la Compra
    'Id del Abono
    'Nombre de usuario
    'Abonos a Pagar
    'Total a Pagar
    'Total  A Pagar Moneda Nacional
    'Fecha De Pago
    'Hora De Pago
    'Metodo De Pago
    'Forma De Pago
    'Importe en Moneda Nacional
    'Suma de Notas De Credito
    'Notas De Credito
    'Suma De Docuementos
    'Documentos
    'Total Del Pago
    'Cambio
    'Activar control para utilizar G3S

    'DataSet para notas de credito
#End Region

#Region "Eventos del formulario"
#End Region

#Region "Propiedades del formulario"

    'Leer Servidor
    Public WriteOnly Property Servidor() As String
        Set(value As String)
            pServidor = value
        End Set
    End Property
    'Leer Base de Datos
    Public WriteOnly Property BaseDeDatos() As String
        Set(value As String)
            pBaseDeDatos = value
        End Set
    End Property
    'Leer Almacen
    Public WriteOnly Property Almacen() As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    'Tipo de Documento
    Public WriteOnly Property TipoDeDocumento() As String
        Set(value As String)
            pTipoDeDocumento = value
            'Si el el tipo de documento es Abono recuerar el valor de la fecha y hora de Pago
            If pTipoDeDocumento = "A" Then
                lblFechaYHoraDePago.Visible = True
                dtpFechaDePago.Visible = True
                dtpHoraDePago.Visible = True
                dtpFechaDePago.Enabled = True
                dtpHoraDePago.Enabled = True
            End If
        End Set
    End Property
    'Leer Datos Generales de Compras y Condiciones de Pago
    Public WriteOnly Property DGyCP() As DataSet
        Set(value As DataSet)
            pDGyCP = value
        End Set
    End Property
    'Leer Moneda Nacional
    Public WriteOnly Property MonedaNacional() As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property
    'Leer Moneda de Compra
    Public WriteOnly Property MonedaCompra() As String
        Set(value As String)
            pMonedaCompra = value
        End Set
    End Property
    'Tipo de Cambio
    Public WriteOnly Property TipoCambio() As Decimal
        Set(value As Decimal)
            pTipoCambio = value
        End Set
    End Property
    'Leer Proveedor
    Public WriteOnly Property Proveedor() As Integer
        Set(value As Integer)

            pProveedor = value

            ' Only a positive provider id triggers the credit-note lookup; zero or a negative id
            ' just stores the value.
            If pProveedor > 0 Then

                Dim dr As OleDbDataReader = Nothing
                Dim drG3S As OleDbDataReader = Nothing

                Dim pListaNDCVigentesPorProveedor(13)

                ' Servidor and BaseDeDatos must be set before Proveedor, because this lookup reads
                ' pBaseDeDatos and pServidor at the moment the provider is assigned.
                dr = oMantProveedores.NDCVigentesPorProveedor(pBaseDeDatos, pServidor, pProveedor)

                If dr.HasRows() Then

                    Dim dtNDC As DataTable = New DataTable("NDCVigentes")
                    ' Load reads the whole reader into the table, so the row count below reflects
                    ' every pending credit note returned.
                    dtNDC.Load(dr)

                    ' dsNDC must already exist and must not yet hold a table named "NDCVigentes",
                    ' because a DataSet rejects a second table with the same name.
                    dsNDC.Tables.Add(dtNDC)

                    If dtNDC.Rows.Count > 0 Then
                        MsgBox("Tiene Notas de creédito pendientes por aplicar. Desea pagar con Notas de Crédito", vbQuestion, "NOTAS DE CREDITO DISPONIBLES")
                    End If

                End If

                dr.Close()

            End If

        End Set
    End Property
    'Leer Compra
    Public WriteOnly Property IdCompraE() As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property
    'Leer Id del Abono
    Public Property IdAbonoE() As Integer
        Set(value As Integer)
            ' IdAbonoE is the only property here that can be both set and read back.
            pIdAbonoE = value
        End Set
        Get
            Return pIdAbonoE
        End Get
    End Property
    'Leer Abonos a Pagar
    Public WriteOnly Property AbonosAPagar()
        Set(value)
            pAbonosAPagar = value
        End Set
    End Property
    'Leer Total a Pagar
    Public WriteOnly Property TotalAPagar() As Decimal
        Set(value As Decimal)
            pTotalAPagar = value

            'Mostrar el Valor en el TextBox
            tbTotalAPagar.Text = Format(pTotalAPagar, "$###,###,###,##0.00")

        End Set
    End Property
    'Leer Total A Pagar Moneda Nacional
    Public WriteOnly Property TotalAPagarMN() As Decimal
        Set(value As Decimal)
            pTotalAPagarMN = value

            'Mostrar el Valor en el TextBox
            tbTotalAPagarMN.Text = Format(pTotalAPagarMN, "###,###,###,##0.00##")

        End Set
    End Property
    'Leer nombre de usuario
    Public WriteOnly Property NombreDeUsuario() As String
        Set(value As String)
            pNombreDeUsuario = value
        End Set
    End Property

    'Fecha de Pago
    Public ReadOnly Property FechaDePago() As Date
        Get
            Return pFechaDePago
        End Get
    End Property
    'Hora De Pago
    Public ReadOnly Property HoraDePago() As Date
        Get
            Return pHoraDePago
        End Get
    End Property
    'Metodo De Pago
    Public ReadOnly Property MetodoDePago() As String
        Get
            Return pMetodoDePago
        End Get
    End Property
    'Forma de Pago
    Public ReadOnly Property FormaDePago() As String
        Get
            Return pFormaDePago
        End Get
    End Property
    'Importe
    Public ReadOnly Property ImporteMN() As Decimal
        Get
            Return pImporteMN
        End Get
    End Property
    'Suma De Notas De Credito En Moneda Nacional
    Public ReadOnly Property SumaDeNDCMN() As Decimal
        Get
            Return (pSumaDeNDCMN)
        End Get
    End Property
    'Suma De Notas De Credito En Moneda Extranjera
    Public ReadOnly Property SumaDeNDCME() As Decimal
        Get
            Return (pSumaDeNDCME)
        End Get
    End Property
    'Notas De Credito
    Public ReadOnly Property NotasDeCredito()
        Get
            Return pNotasDeCredito
        End Get
    End Property
    'Suma De Documentos
    Public ReadOnly Property SumaDeDocumentosMN() As Decimal
        Get
            Return pSumaDeDocumentosMN
        End Get
    End Property
    'Suma De Documentos
    Public ReadOnly Property SumaDeDocumentosME() As Decimal
        Get
            Return pSumaDeDocumentosME
        End Get
    End Property
    'Documentos
    Public ReadOnly Property Documentos()
        Get
            Return pDocumentos
        End Get
    End Property
    'Total Del Pago
    Public ReadOnly Property TotalDelPago() As Decimal
        Get
            Return (pTotalDelPago)
        End Get
    End Property
    'Cambio
    Public ReadOnly Property Cambio() As Decimal
        Get
            Return (pCambio)
        End Get
    End Property
    'Codigo Fin Para Activar G3S
    Public ReadOnly Property CodigoDeFin() As String
        Get
            Return (pCodigoDeFin)
        End Get
    End Property
#End Region

#Region "Eventos de los Controles"
    ''' <summary>
    ''' Handles the delete button in the documents grid: the user confirms, the row is removed, and
    ''' the document totals are recalculated.
    ''' </summary>
    Private Sub dgvDocumentos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDocumentos.CellClick
        'Cambiar el color de la fila
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            ' Only a click in the delete-button column does anything. A negative column index
            ' comes from the row header and is skipped.
            Select Case dgvDocumentos.Columns(e.ColumnIndex).Name
                Case "dgvBorrarD"
                    ' The row stays red and yellow while the confirmation is open so the user can
                    ' see which document is affected. Cancel puts the colours back.
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                    dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Yellow

                    ' Column 7 holds the document text shown in the prompt. Making the second
                    ' button the default means pressing Enter cancels instead of deleting.
                    If MsgBox("El documento: [" & dgvDocumentos.Item(7, e.RowIndex).Value.Trim & "] será eliminado del registro de documentos. Desea continuar?", vbOKCancel + vbCritical + vbDefaultButton2, "BORRAR DOCUMENTO DEL REGISTRO") = vbCancel Then
                        'Cancelar Proceso de eliminación de documento
                        dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Empty
                        dgvDocumentos.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                        Exit Sub
                    End If

                    ' The row is removed before the totals are recalculated, so the new sums leave
                    ' out the deleted document.
                    dgvDocumentos.Rows.RemoveAt(e.RowIndex)

                    'Sumarizar los registros
                    SumarizarValoresDelGridDeDocumentos()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the credit-note search as a modal dialog and copies the selected values from
    ''' pNotasDeCredito into a new last row of dgvNotasDeCredito.
    ''' </summary>
    Private Sub btnBuscarNDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarNDC.Click

        'Instanciar Forma
        Dim MyNDC As New frmBuscarNDC
        Dim ObjFrmNDC As frmBuscarNDC

        ObjFrmNDC = MyNDC

        With ObjFrmNDC
            .UcBuscarNDC1.Servidor = pServidor
            .UcBuscarNDC1.BaseDeDatos = pBaseDeDatos
            .UcBuscarNDC1.InicializarControl()
            .ShowDialog(Me)

            ' A row is added only when the search form returns a numeric Registro, so closing the
            ' search without choosing a note changes nothing.
            If IsNumeric(.UcBuscarNDC1.Registro) Then

                If Len(.UcBuscarNDC1.Registro) > 0 Then
                    'Crear los valores nulos que corresponden al Arreglo
                    Dim vTamArreglo(13)

                    'Crear un nuevo Row
                    dgvNotasDeCredito.Rows.Add(vTamArreglo)

                    '0 CmpCId     FROM [dbo].[CMPC]
                    '1 CmpNmro    FROM [dbo].[CMPC]
                    '2 CmpTipoO   FROM [dbo].[CMPC]
                    '3 REFNMRO (Referencia interna) FROM [dbo].[CMPC]
                    '4 CmpCRfrn   FROM [dbo].[CMPC]
                    '5 CmpFcha    FROM [dbo].[CMPC]
                    '6 LKTCMPC.CmpTMnda
                    '7     ---    Vacio
                    '8 CmpImprte (Saldo) FROM [dbo].[CMPC] 
                    '9 SDO7 (Descuento) Dcto
                    '10    ---    Vacio
                    '11    ---    Vacio
                    '12    ---    Vacio


                    For X As Integer = 0 To UBound(pNotasDeCredito, 2)
                        'CmpCId
                        dgvNotasDeCredito(0, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(0, X)
                        'CmpNmro
                        dgvNotasDeCredito(1, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(1, X)
                        'CmpTipoO
                        dgvNotasDeCredito(2, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(2, X)
                        'REFNMRO (Referencia interna)
                        dgvNotasDeCredito(3, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(3, X)
                        'CmpFcha
                        dgvNotasDeCredito(5, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(5, X)
                        'CmpImprte (Saldo)
                        dgvNotasDeCredito(9, dgvNotasDeCredito.Rows.Count - 1).Value = pNotasDeCredito(9, X)
                        'SDO7 (Descuento)
                        dgvNotasDeCredito(12, dgvNotasDeCredito.Rows.Count - 1).Value = ""
                    Next

                    ' The credit-note totals are recalculated after the grid has been filled, so
                    ' they include the new row.
                    SumarizarValoresDelGridDeNotasDeCredito()

                End If
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it must be disposed
            ' here after its results have been read.
            MyNDC.Dispose()
            ObjFrmNDC = Nothing

        End With
    End Sub

    Private Sub btnIngresarDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIngresarDocumento.Click
        btnIngresarDocumentoClick()
    End Sub

    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrar.Click
        btnRegistrarClick()
    End Sub


    Private Sub btnSPEI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSPEI.Click
        Me.Cursor = Cursors.WaitCursor
        ' On .NET Framework, Process.Start with a URL opens it in the default browser. The wait
        ' cursor is shown only while the launch call runs.
        Process.Start("http://www.banxico.org.mx/cep/")
        Me.Cursor = Cursors.Default
    End Sub
#End Region
End Class

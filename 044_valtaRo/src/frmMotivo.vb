Imports clsAVI7N.clsConsCatSAT

''' <summary>
''' Dialog that collects a cancellation reason code, an optional comment and, for reason "01", the
''' related invoice identifiers. The caller sets Servidor, BaseDeDatos, Cliente and VentaOAbono,
''' calls InicializarControl to load the reason list, shows the form, and after it is hidden reads
''' ClaveCancelacion, Motivo and UUIDRelacionados.
''' </summary>
Public Class frmMotivo
    ' Cambios
    ' --------------------------------------------------------------------------------
    ' 21/03/2023 - Se agrega a la tabla MotivoCancelaciones los campos Descripcion47 y Descripcion48 que contendrán
    '              los valores "01-SÍ SE RELACIONA con el SAT", "02-NO SE RELACIONA con el SAT", el proposito de esto
    '              es que los exportes puedan hacer uso de esta caracteristica sin hablar con el proveedor 
    '              ya que el alcance de verlo en Avi7 Venta en AVI Web y Avi7C se les había olvidado
    ' 
    ' --------------------------------------------------------------------------------
    ' Variables que tendrán valor para la conexion
    Private pServidor As String = Nothing
    ''' <summary>
    ''' Connection values passed both to the reason catalogue query and to the replacement-invoice
    ''' picker; they must be set before InicializarControl or btnAgregarUUID_Click run.
    ''' </summary>
    Private pBaseDeDatos As String = Nothing

    ''' <summary>
    ''' Reason code and trimmed comment captured only when Aceptar is clicked; InicializarControl
    ''' resets both to empty.
    ''' </summary>
    Private _Clave As String = ""
    Private _Motivo As String = ""

    ' Cliente para cuando se presente un cambio de factura. Se debe cancelar y sustituir por una factura nueva
    Private _Cliente As Integer = 0

    ' Para saber si se trata de la cancelacion de una Factura de Venta o un Abono 
    ' para poder definir el tipo de relacion a usar por el CFDI
    Private _VentaOAbono As String = ""

    ''' <summary>
    ''' True while LlenarCombo binds the combo, so SelectedIndexChanged ignores the events the
    ''' binding raises.
    ''' </summary>
    Private CargandoCombo As Boolean = False

    ' Propiedades para el UUID que sustituye al que se va a cancelar
    ' ---------------------
    Dim ArrIFE() As Integer = Nothing
    ''' <summary>
    ''' Parallel arrays copied from the picker: the same index X gives a factura id, an abono id and
    ''' a UUID for one chosen invoice.
    ''' </summary>
    Dim ArrIAE() As Integer = Nothing
    Dim ArrUUID() As String = Nothing

    ' Para obtener los UUID a incluir en el tipo de relación
    ' 02 = Nota de crédito de los documentos relacionados,    
    ' 03 = Devolución de mercancía sobre facturas o traslados previos,  
    ' 04 = Sustitución de los CFDI previos, 
    ' 07 = CFDI por aplicación de anticipo.
    ' 09 = Factura generada por los pagos en parcialidades. 
    Dim ArrRelacionados(,) As Object
    ''' <summary>
    ''' Layout is (field, invoice): index 0 holds IdFacturaE, 1 IdAbonoE, 2 UUID, one column per
    ''' grid row; it is cleared to Nothing when a reason other than "01" is chosen.
    ''' </summary>
    Dim pUUIDRelacionados(,) As Object

    'CONSTANTES DEL DATAGRID
    Private Const dgv_IdFacturaE As Integer = 0
    ''' <summary>
    ''' Column positions must match the order of the Columns.AddRange call in InitializeComponent;
    ''' dgv_Columnas is the count of those nine columns.
    ''' </summary>
    Private Const dgv_IdAbonoE As Integer = 1
    Private Const dgv_UUID As Integer = 2
    Private Const dgv_Total As Integer = 3
    Private Const dgv_Serie As Integer = 4
    Private Const dgv_Folio As Integer = 5
    Private Const dgv_ClaveCancelacion As Integer = 6
    Private Const dgv_FolioSustitucion As Integer = 7
    Private Const dgv_Borrar As Integer = 8
    Private Const dgv_Columnas As Integer = 9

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

    Public WriteOnly Property Cliente As Integer
        Set(value As Integer)
            _Cliente = value
        End Set
    End Property

    ' En base a ello se determinará el tipo de UUIDs a mostrar
    Public WriteOnly Property VentaOAbono As String
        Set(value As String)
            _VentaOAbono = value
        End Set
    End Property

    ''' <summary>
    ''' Taken from the combo's SelectedValue, which is bound to the catalogue's Clave column.
    ''' </summary>
    Public ReadOnly Property ClaveCancelacion As String
        Get
            Return _Clave
        End Get
    End Property

    Public ReadOnly Property Motivo As String
        Get
            Return _Motivo
        End Get
    End Property

    ''' <summary>
    ''' Returns the (field, invoice) array built on acceptance with reason "01"; otherwise Nothing.
    ''' </summary>
    Public ReadOnly Property UUIDRelacionados As Object
        Get
            Return pUUIDRelacionados
        End Get
    End Property


    Private Sub dgvUUIDRelacionados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvUUIDRelacionados.CellClick
        Dim ii As Integer = 0

        ' A negative index means the header row or row header was clicked, so nothing is done.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            If dgvUUIDRelacionados.Columns(e.ColumnIndex).Name = "dgvBorrar" Then
                For ii = 0 To dgvUUIDRelacionados.Rows(e.RowIndex).Cells.Count - 1
                    ' The row is painted red on yellow while the question is open, so the user
                    ' sees which row will be deleted.
                    dgvUUIDRelacionados(ii, e.RowIndex).Style.BackColor = Color.Red
                    dgvUUIDRelacionados(ii, e.RowIndex).Style.ForeColor = Color.Yellow
                Next

                ' vbDefaultButton2 makes No the default answer; No restores the row's colours, Yes
                ' removes the row, which in turn lets btnAgregarUUID_Click add a different UUID.
                If MsgBox("El UUID: [" & dgvUUIDRelacionados(dgv_UUID, e.RowIndex).Value & "] será borrado de la lista, desea continuar.?", vbYesNo + vbDefaultButton2 + vbCritical, "BORRAR UUID") = MsgBoxResult.No Then
                    For ii = 0 To dgvUUIDRelacionados.Rows(e.RowIndex).Cells.Count - 1
                        dgvUUIDRelacionados(ii, e.RowIndex).Style.BackColor = Color.Empty
                        dgvUUIDRelacionados(ii, e.RowIndex).Style.ForeColor = Color.Black
                    Next
                Else
                    dgvUUIDRelacionados.Rows.RemoveAt(e.RowIndex)
                End If

            End If
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The hidden box starts as "S" from the designer; this handler is the only place in the
        ' class that changes it, marking that the dialog ended through Aceptar.
        If cmbMotivoDeCancelacion.SelectedIndex < 0 OrElse IsNothing(cmbMotivoDeCancelacion.SelectedValue) Then
            MsgBox("Debe seleccionar un motivo de cancelacion.", vbCritical + vbOKOnly, "MOTIVO DE CANCELACION")
            cmbMotivoDeCancelacion.Select()
            cmbMotivoDeCancelacion.Focus()
            Exit Sub
        End If

        tbSalir.Text = "A"

        _Clave = cmbMotivoDeCancelacion.SelectedValue
        _Motivo = tbMotivo.Text.Trim()

        ' Only reason "01" needs related invoices; with any other reason the dialog hides at once
        ' with the code and comment alone.
        If ClaveCancelacion = "01" Then
            If dgvUUIDRelacionados.Rows.Count = 0 Then
                MsgBox("Debe especificar los CFDI afectados por el tipo de relacion, o dejar en blanco la seleccion de tipo de relacion.", vbCritical + vbOKOnly, "TIPO DE RELACION")
                cmbMotivoDeCancelacion.Select()
                cmbMotivoDeCancelacion.Focus()
                Exit Sub
            Else
                ' Se dimensiona el array 
                ReDim ArrRelacionados(3, dgvUUIDRelacionados.Rows.Count - 1)

                For i As Integer = 0 To dgvUUIDRelacionados.Rows.Count - 1
                    ' Rows with an empty UUID leave their column as Nothing instead of being
                    ' skipped, so column positions still match grid rows.
                    If dgvUUIDRelacionados(dgv_UUID, i).Value > "" Then
                        ArrRelacionados(0, i) = dgvUUIDRelacionados(dgv_IdFacturaE, i).Value
                        ArrRelacionados(1, i) = dgvUUIDRelacionados(dgv_IdAbonoE, i).Value
                        ArrRelacionados(2, i) = dgvUUIDRelacionados(dgv_UUID, i).Value
                    End If
                Next

                ' Dejar el array con los UUID a incluir en la cancelacion listo para usarse, en base
                ' al tipo de relacion.....
                pUUIDRelacionados = ArrRelacionados
            End If
        End If

        ' Solo si la opcion elegida es la número 1 se hace la peticion de incluir los UUID relacionados
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub btnAgregarUUID_Click(sender As Object, e As EventArgs) Handles btnAgregarUUID.Click
        ' Only one replacement UUID is allowed, so the picker opens only while the grid is empty.
        If dgvUUIDRelacionados.Rows.Count > 0 Then
            MsgBox("Solo se puede relacionar un UUID para sustitucion. Borre el UUID incluido para poder agregar otro diferente.")
        Else
            '****************************************************************************************************
            ' A cancelar y sustituir
            '****************************************************************************************************
            Dim ClsUe As New clsUUIDEmisorCliente.clsUUIDEmisorCliente

            ' The picker gets the same connection plus the client and the sale-or-credit kind,
            ' which decide which UUIDs it offers.
            ClsUe.Servidor = pServidor
            ClsUe.BaseDeDatos = pBaseDeDatos

            ClsUe.Receptor = _Cliente
            ClsUe.VentaOAbono = _VentaOAbono

            ClsUe.SeleccionarUUIDs()

            ' If the picker reports no result, the grid is left as it was.
            If ClsUe.Resultado Then
                ArrIFE = ClsUe.ArrIFE
                ArrIAE = ClsUe.ArrIAE
                ArrUUID = ClsUe.ArrUUID

                dgvUUIDRelacionados.Rows.Clear()

                If Not IsNothing(ArrUUID) Then
                    Dim REnglon As Integer = 0

                    For X As Integer = 0 To UBound(ArrUUID)
                        ' Empty entries are skipped; the three arrays are indexed by the same X,
                        ' so they must be at least as long as ArrUUID.
                        If ArrUUID(X) > "" Then
                            dgvUUIDRelacionados.Rows.Add()
                            REnglon = dgvUUIDRelacionados.Rows.Count - 1

                            ' Literal indices 0, 1, 2 and 8 are the positions of dgv_IdFacturaE,
                            ' dgv_IdAbonoE, dgv_UUID and dgv_Borrar.
                            dgvUUIDRelacionados(0, REnglon).Value = ArrIFE(X)
                            dgvUUIDRelacionados(1, REnglon).Value = ArrIAE(X)
                            dgvUUIDRelacionados(2, REnglon).Value = ArrUUID(X)
                            dgvUUIDRelacionados(8, REnglon).Value = ""
                        End If
                    Next
                End If

            End If
        End If
    End Sub

    Private Sub frmMotivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbMotivo.Text = ""

        ' Everything starts disabled: the UUID controls turn on only for reason "01", and Aceptar
        ' turns on only once the comment has text.
        btnAgregarUUID.Enabled = False
        dgvUUIDRelacionados.Enabled = False

        btnAceptar.Enabled = False

    End Sub


    Private Sub cmbMotivoDeCancelacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMotivoDeCancelacion.SelectedIndexChanged
        If CargandoCombo = False Then
            ' "01" enables adding a replacement UUID; any other reason empties the grid and drops
            ' both arrays, so no UUIDs left from an earlier choice are returned.
            If cmbMotivoDeCancelacion.SelectedValue = "01" Then
                ' En este mot. solo se habilita el boton de agregar UUIds a incluir
                ' en la cancelacion por relacion
                btnAgregarUUID.Enabled = True
                dgvUUIDRelacionados.Enabled = True
            Else
                btnAgregarUUID.Enabled = False
                dgvUUIDRelacionados.Enabled = False

                dgvUUIDRelacionados.Rows.Clear()

                ArrRelacionados = Nothing
                pUUIDRelacionados = Nothing
            End If
        End If
    End Sub

    Private Sub ActivarAceptar()
        btnAceptar.Enabled = True
    End Sub

    Private Sub tbMotivo_TextChanged(sender As Object, e As EventArgs) Handles tbMotivo.TextChanged
        Dim longitud As Integer = 0

        Try
            ' The trimmed length is shown against the 150-character MaxLength; for example, "
            ' hola  " shows (4/150).
            longitud = Len(tbMotivo.Text.Trim)
            lblContador.Text = "(" & CStr(longitud) & "/150)"
        Catch ex As Exception

        End Try

        ' Aceptar is enabled once the trimmed comment is non-empty and stays enabled if the text
        ' is later erased.
        If longitud > 0 Then
            btnAceptar.Enabled = True
        End If
    End Sub

    Private Function LeerMotivosDeCancelacionSAT()
        Dim ds As New DataSet
        Dim clsConsultaCatalogosSAT As New clsGARLERA7N.clsConsCatSAT

        ' Returns the catalogue DataSet; LlenarCombo looks in it for the table "MdC".
        ds = clsConsultaCatalogosSAT.DSConsultaMotivosDeCancelacion(pBaseDeDatos, pServidor)

        Return ds
    End Function


    ''' <summary>
    ''' Must follow setting Servidor and BaseDeDatos, because loading the combo queries the database
    ''' with them.
    ''' </summary>
    Public Sub InicializarControl()
        _Clave = ""
        _Motivo = ""

        LlenarCombo()
    End Sub

    Private Sub LlenarCombo()
        Dim ds As New DataSet

        'Se limpian el datasource
        cmbMotivoDeCancelacion.DataSource = Nothing
        ' DataSource is cleared first because a WinForms ComboBox refuses changes to Items while
        ' it is data-bound.
        cmbMotivoDeCancelacion.Items.Clear()

        'Se leen las series
        ds = LeerMotivosDeCancelacionSAT()

        ' If the table is missing or empty, the combo stays empty and no reason can be chosen.
        If ds.Tables.Contains("MdC") Then
            If ds.Tables("MdC").Rows.Count > 0 Then
                CargandoCombo = True

                cmbMotivoDeCancelacion.DataSource = ds.Tables("MdC")
                cmbMotivoDeCancelacion.DisplayMember = "Descripcion"
                cmbMotivoDeCancelacion.ValueMember = "Clave"
                ' Index -1 leaves no reason preselected, so the user must choose one; because
                ' CargandoCombo is still True, the UUID controls stay as Load set them.
                cmbMotivoDeCancelacion.SelectedIndex = -1

                CargandoCombo = False
            End If
        End If
    End Sub

End Class

Imports System.Data.OleDb
''' <summary>
''' Lists the saved code structures in dgvHistorial, opens frmCapturarEstructura modally to add,
''' edit, view or delete one, and applies the structure chosen through the Utilizar button to the
''' six pattern and description label pairs. Servidor and BaseDeDatos must be set before the control
''' loads, because every data call uses them.
''' </summary>
Public Class ucEstructuras

    'Definicion de evento para informar que se ha seleccionado una estructura.
    Public Event EstructuraSeleccionada()

    'Declaracion de variables privadas para las propiedades publicas de la clase
    Private pServidor As String = ""
    ''' <summary>
    ''' Both connection values start empty. The Load handler fills the grid only when each one has
    ''' been set to a non-empty string.
    ''' </summary>
    Private pBaseDeDatos As String = ""
    ''' <summary>
    ''' Held only so it can be handed on to the capture control on every add, edit, view or delete.
    ''' </summary>
    Private pDGyCP As DataSet = Nothing
    Private pUsuario As String = ""
    ''' <summary>
    ''' Id of the structure last applied with the Utilizar button. It stays 0 until the user
    ''' confirms a selection, and it is exposed read-only through NEstructura.
    ''' </summary>
    Private pNEstructura As Integer = 0

    ''' <summary>
    ''' Row index that Modifica, Consultar and Borrar use to read the Id from column 0. It starts at
    ''' 0, so those actions act on the first grid row.
    ''' </summary>
    Private pRenglon As Integer = 0
    Private pColumna As Integer = 0

    'Constantes para el control del stream data array del datagridview
    Private Const rh_Id As Integer = 0
    Private Const rh_Uso As Integer = 1
    Private Const rh_Nivel1 As Integer = 2
    Private Const rh_Nivel2 As Integer = 3
    Private Const rh_Nivel3 As Integer = 4
    Private Const rh_Nivel4 As Integer = 5
    Private Const rh_Nivel5 As Integer = 6
    Private Const rh_Nivel6 As Integer = 7
    Private Const rh_Utilizar As Integer = 8
    ''' <summary>
    ''' Column count, used to size the value array passed when a blank row is added.
    ''' </summary>
    Private Const rh_Columnas As Integer = 9


    ''' <summary>
    ''' Supplies ArmaNivel, which turns a level's character count and character type into the text
    ''' shown for that level.
    ''' </summary>
    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    ''' <summary>
    ''' Data access used by this control: DatosEstructuraDeCodigo returns a reader for one
    ''' structure, and DSHistorialDeConfiguracionesGDC returns the full list.
    ''' </summary>
    Dim oMantHCGDC As New clsAVI7N.clsMantConfGDC

    Private Sub dgvHistorial_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHistorial.CellClick
        pRenglon = e.RowIndex

        ' Header clicks report -1 as the row or column index, so both checks keep header clicks
        ' from reaching the Id lookup.
        If e.ColumnIndex >= 0 Then
            If e.RowIndex >= 0 Then
                If dgvHistorial.Rows.Count > 0 Then

                    ' Only the Utilizar button column acts here. Clicks on any other cell do
                    ' nothing.
                    If dgvHistorial.Columns(e.ColumnIndex).Name = "dgvUtilizar" Then
                        ' DefaultButton2 makes No the default answer, so pressing Enter does not
                        ' change the structure in use.
                        If MsgBox("Desea utilizar ésta estructura ahora.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                            Dim rEstructura As OleDb.OleDbDataReader = Nothing
                            ' The Id is read from the clicked row, not from pRenglon.
                            Dim nRegConf As Integer = dgvHistorial(0, e.RowIndex).Value
                            rEstructura = oMantHCGDC.DatosEstructuraDeCodigo(pBaseDeDatos, pServidor, nRegConf)
                            ' If the Id has no matching record, the labels, pNEstructura and the
                            ' event all stay as they were.
                            If rEstructura.HasRows Then
                                rEstructura.Read()

                                ' Clearing first matters because the blocks below only write to
                                ' levels whose count is above 0. Without it, a level unused in the
                                ' new structure would keep the previous structure's text.
                                LimpiarCamposEstructura()
                                ' Set before the event is raised, so a handler that reads
                                ' NEstructura already gets the new Id.
                                pNEstructura = nRegConf
                                ' A level with a count of 0 is unused and stays blank. For
                                ' example, counts of 3, 2 and 0 for N1 to N3 fill only the first
                                ' two label pairs.
                                If rEstructura("CantidadDeCaracteresN1") > 0 Then
                                    lblRN1.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN1"), rEstructura("TipoDeCaracteresN1"))
                                    lblDscN1.Text = rEstructura("DescripcionN1").ToString.Trim
                                End If
                                If rEstructura("CantidadDeCaracteresN2") > 0 Then
                                    lblRN2.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN2"), rEstructura("TipoDeCaracteresN2"))
                                    lblDscN2.Text = rEstructura("DescripcionN2").ToString.Trim
                                End If
                                If rEstructura("CantidadDeCaracteresN3") > 0 Then
                                    lblRN3.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN3"), rEstructura("TipoDeCaracteresN3"))
                                    lblDscN3.Text = rEstructura("DescripcionN3").ToString.Trim
                                End If
                                If rEstructura("CantidadDeCaracteresN4") > 0 Then
                                    lblRN4.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN4"), rEstructura("TipoDeCaracteresN4"))
                                    lblDscN4.Text = rEstructura("DescripcionN4").ToString.Trim
                                End If
                                If rEstructura("CantidadDeCaracteresN5") > 0 Then
                                    lblRN5.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN5"), rEstructura("TipoDeCaracteresN5"))
                                    lblDscN5.Text = rEstructura("DescripcionN5").ToString.Trim
                                End If
                                If rEstructura("CantidadDeCaracteresN6") > 0 Then
                                    lblRN6.Text = oProcGenerales.ArmaNivel(rEstructura("CantidadDeCaracteresN6"), rEstructura("TipoDeCaracteresN6"))
                                    lblDscN6.Text = rEstructura("DescripcionN6").ToString.Trim
                                End If

                                ' Raised only after the six label pairs hold the new structure.
                                RaiseEvent EstructuraSeleccionada()

                            End If
                            rEstructura.Close()
                        End If
                    End If

                End If
            End If
        End If
    End Sub


    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        ClickEnBotonAgregar()
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click
        ClickEnBotonModificar()
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        ClickEnBotonConsultar()
    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click
        ClickEnBotonEliminar()
    End Sub


    Private Sub ucConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The string comparison is true for any non-empty value, so both properties must be
        ' assigned before the control loads or the grid starts empty.
        If pBaseDeDatos > "" And pServidor > "" Then
            CargarHistorialDeEstructuras()
        End If
    End Sub

    Private Sub tcConfiguracion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcConfiguracion.SelectedIndexChanged
        ' Index 0 is tpHistorial, the first page added to the tab control, so the list is reloaded
        ' every time the user returns to that page.
        Select Case tcConfiguracion.SelectedIndex
            Case 0 : CargarHistorialDeEstructuras()
        End Select
    End Sub


    Private Sub ClickEnBotonAgregar()
        ' A new capture window is created for each action. Registro 0 is passed because no
        ' existing structure is involved.
        Dim m_frmCapturarGDC As New frmCapturarEstructura
        With m_frmCapturarGDC
            .Visible = False
            .UcCapturarEstructura1.Servidor = pServidor
            .UcCapturarEstructura1.BaseDeDatos = pBaseDeDatos
            .UcCapturarEstructura1.DGyCP = pDGyCP
            .UcCapturarEstructura1.Registro = 0
            .UcCapturarEstructura1.Usuario = pUsuario
            ' Agregar passes 2, Modifica and Consultar both pass 3, and Borrar passes 4. The
            ' capture control reads this value.
            .UcCapturarEstructura1.ProcesoDeOperacion = 2
            .WindowState = FormWindowState.Normal
            .StartPosition = FormStartPosition.CenterScreen
            ' The capture window receives this control's own Tag.
            .Tag = Tag
            ' ShowDialog blocks until the window closes, so the reload on the next line sees
            ' whatever the window saved.
            .ShowDialog(Me)
        End With
        CargarHistorialDeEstructuras()
    End Sub

    Private Sub ClickEnBotonModificar()
        Dim nRegConf As Integer = 0
        ' With no rows, or with a negative row index, the button does nothing and no window opens.
        If dgvHistorial.Rows.Count > 0 Then
            If pRenglon >= 0 Then
                nRegConf = dgvHistorial(0, pRenglon).Value
                Dim m_frmCapturarGDC As New frmCapturarEstructura
                With m_frmCapturarGDC
                    .Visible = False
                    .UcCapturarEstructura1.Servidor = pServidor
                    .UcCapturarEstructura1.BaseDeDatos = pBaseDeDatos
                    .UcCapturarEstructura1.DGyCP = pDGyCP
                    .UcCapturarEstructura1.Usuario = pUsuario
                    .UcCapturarEstructura1.Registro = nRegConf
                    .UcCapturarEstructura1.ProcesoDeOperacion = 3
                    .WindowState = FormWindowState.Normal
                    .StartPosition = FormStartPosition.CenterScreen
                    .Tag = Tag
                    .ShowDialog(Me)
                End With
                CargarHistorialDeEstructuras()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as Modifica but does not reload the grid afterwards.
    ''' </summary>
    Private Sub ClickEnBotonConsultar()
        Dim nRegConf As Integer = 0
        If dgvHistorial.Rows.Count > 0 Then
            If pRenglon >= 0 Then
                nRegConf = dgvHistorial(0, pRenglon).Value
                Dim m_frmCapturarGDC As New frmCapturarEstructura
                With m_frmCapturarGDC
                    .Visible = False
                    .UcCapturarEstructura1.Servidor = pServidor
                    .UcCapturarEstructura1.BaseDeDatos = pBaseDeDatos
                    .UcCapturarEstructura1.DGyCP = pDGyCP
                    .UcCapturarEstructura1.Usuario = pUsuario
                    .UcCapturarEstructura1.Registro = nRegConf
                    .UcCapturarEstructura1.ProcesoDeOperacion = 3
                    .WindowState = FormWindowState.Normal
                    .StartPosition = FormStartPosition.CenterScreen
                    .Tag = Tag
                    .ShowDialog(Me)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the capture window for deletion and reloads the list once the window closes.
    ''' </summary>
    Private Sub ClickEnBotonEliminar()
        Dim nRegConf As Integer = 0
        Dim nMsgBoxResult As String = ""

        If dgvHistorial.Rows.Count > 0 Then
            If pRenglon >= 0 Then
                nRegConf = dgvHistorial(0, pRenglon).Value
                Dim m_frmCapturarGDC As New frmCapturarEstructura
                With m_frmCapturarGDC
                    .Visible = False
                    .UcCapturarEstructura1.Servidor = pServidor
                    .UcCapturarEstructura1.BaseDeDatos = pBaseDeDatos
                    .UcCapturarEstructura1.DGyCP = pDGyCP
                    .UcCapturarEstructura1.Usuario = pUsuario
                    .UcCapturarEstructura1.Registro = nRegConf
                    .UcCapturarEstructura1.ProcesoDeOperacion = 4
                    .WindowState = FormWindowState.Normal
                    .Tag = Tag
                    .ShowDialog(Me)
                End With
                CargarHistorialDeEstructuras()
            End If
        End If
    End Sub

    Private Sub CargarHistorialDeEstructuras()
        ' Clearing the data source and the rows leaves the columns built by the designer in place.
        ' The rows are then added by hand in column order.
        dgvHistorial.DataSource = Nothing 'Esta linea lo borra de la memoria y ademas se elimina la columna
        dgvHistorial.Rows.Clear() ' esta linea nada mas limpia las renglones y se debe definir antes las columnas y encabezados

        Dim dsHistorialConfit As New DataSet
        dsHistorialConfit = oMantHCGDC.DSHistorialDeConfiguracionesGDC(pBaseDeDatos, pServidor)

        ' If the result has no HCGDC table or the table is empty, the grid stays cleared and the
        ' message label keeps its current visibility.
        If dsHistorialConfit.Tables.Contains("HCGDC") Then
            If dsHistorialConfit.Tables("HCGDC").Rows.Count > 0 Then
                ' While the rows are filled, the grid is hidden and the loading message is shown.
                dgvHistorial.Visible = False
                lblMensaje.Visible = True

                For Each renglon As DataRow In dsHistorialConfit.Tables("HCGDC").Rows
                    Dim rNivel As Object = Nothing
                    Dim dataRow(rh_Columnas) As Object
                    ' The new row is always the last one, so every cell below is addressed with
                    ' Rows.Count - 1.
                    dgvHistorial.Rows.Add(dataRow)
                    dgvHistorial(rh_Id, dgvHistorial.Rows.Count - 1).Value = renglon("Id")
                    dgvHistorial(rh_Uso, dgvHistorial.Rows.Count - 1).Value = renglon("Uso").ToString.Trim

                    ' Level cells are written only when the count is above 0, so unused levels
                    ' stay empty. rNivel is only read inside each If, so one level's value cannot
                    ' leak into the next cell.
                    If renglon("CantidadDeCaracteresN1") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN1"), renglon("TipoDeCaracteresN1"))
                        dgvHistorial(rh_Nivel1, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If

                    If renglon("CantidadDeCaracteresN2") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN2"), renglon("TipoDeCaracteresN2"))
                        dgvHistorial(rh_Nivel2, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If

                    If renglon("CantidadDeCaracteresN3") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN3"), renglon("TipoDeCaracteresN3"))
                        dgvHistorial(rh_Nivel3, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If

                    If renglon("CantidadDeCaracteresN4") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN4"), renglon("TipoDeCaracteresN4"))
                        dgvHistorial(rh_Nivel4, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If

                    If renglon("CantidadDeCaracteresN5") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN5"), renglon("TipoDeCaracteresN5"))
                        dgvHistorial(rh_Nivel5, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If

                    If renglon("CantidadDeCaracteresN6") > 0 Then
                        rNivel = oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN6"), renglon("TipoDeCaracteresN6"))
                        dgvHistorial(rh_Nivel6, dgvHistorial.Rows.Count - 1).Value = rNivel
                    End If
                Next

                ' Restores the grid and hides the message once every row is filled.
                dgvHistorial.Visible = True
                lblMensaje.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks all six pattern and description label pairs before a structure is applied.
    ''' </summary>
    Private Sub LimpiarCamposEstructura()
        lblRN1.Text = "" : lblDscN1.Text = ""
        lblRN2.Text = "" : lblDscN2.Text = ""
        lblRN3.Text = "" : lblDscN3.Text = ""
        lblRN4.Text = "" : lblDscN4.Text = ""
        lblRN5.Text = "" : lblDscN5.Text = ""
        lblRN6.Text = "" : lblDscN6.Text = ""
    End Sub

    '==============================================================================
    'Definicion de Propiedades Para dar valor a las funciones a realizar
    '------------------------------------------------------------------------------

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

    Public WriteOnly Property DGyCP() As DataSet
        Set(ByVal value As DataSet)
            pDGyCP = value
        End Set
    End Property

    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 until the user confirms a structure with the Utilizar button.
    ''' </summary>
    Public ReadOnly Property NEstructura() As Integer
        Get
            Return pNEstructura
        End Get
    End Property
End Class

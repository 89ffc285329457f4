Option Strict Off
Option Explicit On

Imports clsProcGenerales.clsProcGenerales
Imports clsAVI7N.clsMantClientes
Imports clsAVI7N.clsAccesarBdD
Imports System.Data.OleDb

''' <summary>
''' Search panel whose settings are written by the host before it loads. Results come from a
''' contains-search on the description field. After SeleccionTerminada is raised, the chosen row's
''' key and description can be read through Registro and Descripcion.
''' </summary>
Public Class ucBuscar
    ' Constantes que aplican a los renglones
    Dim pServidor As String = ""
    Dim pBaseDeDatos As String = ""
    ''' <summary>
    ''' The table name, field names and selected values are untyped, so they hold whatever the host
    ''' assigns or the reader returns. The field names are pasted into the SQL text exactly as
    ''' given.
    ''' </summary>
    Dim pTablaOVista = Nothing
    Dim pCampoLlave = Nothing
    Dim pCampoDescripcion = Nothing
    Dim pCampoFotografia = Nothing
    Dim pRegistro = Nothing
    Dim pDescripcion = Nothing
    ''' <summary>
    ''' Current grid position, kept up to date by CellEnter and RowEnter. The accept and photo
    ''' lookups read the key column of this row.
    ''' </summary>
    Dim pRenglon As Integer = 0
    Dim pColumna As Integer = 0
    ''' <summary>
    ''' Grid column positions: the key is first and the description second, matching the order in
    ''' which dgvLlave and dgvDescripcion are added to the grid.
    ''' </summary>
    Const gr_Llave = 0
    Const gr_Descripcion = 1
    Const gr_Columnas = 2

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales()
    Dim oMantClientes As New clsAVI7N.clsMantClientes
    Dim oConsGenerica As New clsAVI7N.clsAccesarBdD
    ''' <summary>
    ''' Set by the accept path and cleared only on Load. Leave checks it to decide whether the
    ''' selected key survives focus leaving the control.
    ''' </summary>
    Dim ClicEnAceptar As Boolean = False

    ''' <summary>
    ''' Raised after Registro and Descripcion already hold the current row's values, so handlers can
    ''' read them directly.
    ''' </summary>
    Public Event SeleccionTerminada()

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

    Public WriteOnly Property TablaOVista() As String
        Set(ByVal value As String)
            pTablaOVista = value
        End Set
    End Property

    Public WriteOnly Property CampoLlave() As String
        Set(ByVal value As String)
            pCampoLlave = value
        End Set
    End Property

    Public WriteOnly Property CampoDescripcion() As String
        Set(ByVal value As String)
            pCampoDescripcion = value
        End Set
    End Property

    Public WriteOnly Property CampoFotografia() As String
        Set(ByVal value As String)
            pCampoFotografia = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing before any selection, and 0 once the control has been left without
    ''' accepting.
    ''' </summary>
    Public ReadOnly Property Registro()
        Get
            Return pRegistro
        End Get
    End Property

    Public ReadOnly Property Descripcion() As String
        Get
            Return pDescripcion
        End Get
    End Property

    ''' <summary>
    ''' Clears the key when focus leaves without an accept, so a host that reads Registro then sees
    ''' 0.
    ''' </summary>
    Private Sub ucBuscar_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        If Me.ClicEnAceptar = False Then
            Me.pRegistro = 0
        End If
    End Sub

    ''' <summary>
    ''' Restores the last search saved for this table, with the row count under REG and the text
    ''' under BSQ. A saved text reruns that search. An empty text with a saved count above zero
    ''' reruns with empty text, giving LIKE '%%', which matches every non-null description. Errors
    ''' from reading settings or querying are swallowed. TablaOVista must be set first because it
    ''' names the settings section.
    ''' </summary>
    Private Sub ucBuscar_Load(sender As Object, e As EventArgs) Handles Me.Load
        ClicEnAceptar = False
        Dim RegTmp As Integer = 0
        Try
            RegTmp = Integer.Parse(GetSetting("AVI7", pTablaOVista, "REG", 0))
            tbCadena.Text = GetSetting("AVI7", pTablaOVista, "BSQ", "")
        Catch ex As Exception
        End Try

        Try
            dgvRegistros.Rows.Clear()
            dgvRegistros.DataSource = Nothing
            tbRegistro.Text = 0
            tbDescripcion.Text = ""
            tbCadena.Focus()
            If tbCadena.Text.Trim().Length > 0 Then
                BuscarRegistros(tbCadena.Text)
            Else
                If RegTmp > 0 Then
                    BuscarRegistros(tbCadena.Text)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The photo is loaded only when the box becomes checked. Unchecking only changes the caption
    ''' and leaves the last image in place.
    ''' </summary>
    Private Sub chkVerFotografia_CheckedChanged(sender As Object, e As EventArgs) Handles chbVerFotografia.CheckedChanged
        If chbVerFotografia.CheckState = CheckState.Checked Then
            chbVerFotografia.Text = "Si"
            VerFotografia()
        Else
            chbVerFotografia.Text = "No"
        End If
    End Sub

    Private Sub dgvRegistros_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellEnter
        pColumna = e.ColumnIndex
        pRenglon = e.RowIndex
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        btnAceptarClick()
    End Sub

    ''' <summary>
    ''' Saves the trimmed text and the resulting row count so the next Load can repeat this search.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        BuscarRegistros(tbCadena.Text)
        SaveSetting("AVI7", pTablaOVista, "BSQ", tbCadena.Text.Trim())
        If dgvRegistros.Rows.Count > 0 Then
            dgvRegistros.AutoResizeColumns()
            dgvRegistros.Focus()
        End If
        SaveSetting("AVI7", pTablaOVista, "REG", dgvRegistros.Rows.Count)
    End Sub

    ''' <summary>
    ''' Each letter button searches with its own caption, so Ñ gives LIKE '%Ñ%' and finds
    ''' descriptions containing Ñ anywhere, not only at the start. Unlike the search button, this
    ''' saves no settings.
    ''' </summary>
    Private Sub btnLetra_Click(sender As Object, e As EventArgs) Handles btnZ.Click, btnY.Click, btnX.Click, btnW.Click, btnV.Click, btnU.Click, btnT.Click, btnS.Click, btnR.Click, btnQ.Click, btnP.Click, btnO.Click, btnÑ.Click, btnN.Click, btnM.Click, btnL.Click, btnK.Click, btnJ.Click, btnI.Click, btnH.Click, btnG.Click, btnF.Click, btnE.Click, btnD.Click, btnC.Click, btnB.Click, btnA.Click
        BuscarRegistros(sender.text)
        If dgvRegistros.Rows.Count > 0 Then
            dgvRegistros.Focus()
        End If
    End Sub

    Private Sub dgvRegistros_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellDoubleClick
        btnAceptarClick()
    End Sub

    Private Sub tbCadena_GotFocus(sender As Object, e As EventArgs) Handles tbCadena.GotFocus
        oProcGenerales.PintaFondoDelObjeto(tbCadena, Color.Yellow, False)
    End Sub

    ''' <summary>
    ''' Key code 0 is swallowed. Enter (13) runs the same path as the search button, including
    ''' saving the settings.
    ''' </summary>
    Private Sub tbCadena_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbCadena.KeyPress
        Dim idx As Short = CShort(Asc(e.KeyChar))
        If idx = 0 Then
            e.Handled = True
            Exit Sub
        ElseIf idx = 13 Then
            btnBuscar_Click(sender, e)
        End If
    End Sub

    Private Sub dgvRegistros_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvRegistros.KeyPress

    End Sub

    Private Sub tbCadena_LostFocus(sender As Object, e As EventArgs) Handles tbCadena.LostFocus
        oProcGenerales.PintaFondoDelObjeto(sender, Color.White, False)
    End Sub

    Private Sub dgvRegistros_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.RowEnter
        pRenglon = e.RowIndex
        pColumna = e.ColumnIndex
    End Sub

    ''' <summary>
    ''' The flag is set before the values are read and the event is raised, so a later Leave keeps
    ''' the chosen key. The wait cursor stays on while the host's handlers run.
    ''' </summary>
    Private Sub btnAceptarClick()
        If dgvRegistros.Rows.Count = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ClicEnAceptar = True
        pRegistro = dgvRegistros.Item(gr_Llave, pRenglon).Value
        pDescripcion = dgvRegistros.Item(gr_Descripcion, pRenglon).Value
        RaiseEvent SeleccionTerminada()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the grid and orders the matches by description. Single quotes in the text are
    ''' doubled, so O'NEIL becomes like '%O''NEIL%'. When nothing matches, a message is shown and
    ''' the grid stays empty.
    ''' </summary>
    Private Sub BuscarRegistros(Texto As String)
        Dim Sql As String = ""
        dgvRegistros.Rows.Clear()
        dgvRegistros.DataSource = Nothing
        Sql = "Select " & pCampoLlave & ", " & pCampoDescripcion & " from " & pTablaOVista _
                & " where " & pCampoDescripcion.trim() & " like '%" & Texto.Trim().Replace("'", "''") & "%' " _
                & "Order by " & pCampoDescripcion

        Dim Rs As OleDbDataReader = oConsGenerica.ConsultaGenericaDeInformacion(pBaseDeDatos, pServidor, Sql)
        If Rs.HasRows Then
            While Rs.Read
                ' An empty row is added first, and then its two cells are filled through the last
                ' row index, by column position.
                Dim Renglon(2) As Object
                dgvRegistros.Rows.Add(Renglon)
                dgvRegistros.Item(gr_Llave, dgvRegistros.Rows.Count - 1).Value = Rs.Item(pCampoLlave)
                dgvRegistros.Item(gr_Descripcion, dgvRegistros.Rows.Count - 1).Value = Rs.Item(pCampoDescripcion)
            End While
        Else
            MsgBox("No existen registros que cumplan el criterio de busqueda asignado.", MsgBoxStyle.Exclamation, "NO SE ENCONTRO INFORMACION")
            Rs.Close()
            Exit Sub
        End If
        Rs.Close()
    End Sub

    ''' <summary>
    ''' Fetches the whole record for the current row's key and turns the photo field's bytes into an
    ''' image. A null photo clears the box. Errors while reading are swallowed after the image has
    ''' already been cleared.
    ''' </summary>
    Private Sub VerFotografia()
        Dim Sql As String = ""
        If dgvRegistros.Rows.Count = 0 Then Exit Sub
        Sql = "Select * from " & pTablaOVista _
                & " where " & pCampoLlave & " = " & LiteralSql(dgvRegistros.Item(gr_Llave, pRenglon).Value)
        Dim Rs As OleDbDataReader = oConsGenerica.ConsultaGenericaDeInformacion(pBaseDeDatos, pServidor, Sql)
        Try
            If Rs.HasRows Then
                Rs.Read()
                pbFotografia.Image = Nothing
                If Not IsDBNull(Rs.Item(pCampoFotografia)) Then
                    pbFotografia.Image = oProcGenerales.Bytes2Image(Rs.Item(pCampoFotografia))
                Else
                    pbFotografia.Image = Nothing
                End If
            End If
        Catch ex As Exception
        Finally
            Rs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Strings are quoted with inner quotes doubled, so O'BRIEN becomes 'O''BRIEN'. Other values
    ''' use the invariant culture, so 2.5 stays 2.5 rather than becoming 2,5.
    ''' </summary>
    Private Function LiteralSql(Valor As Object) As String
        If TypeOf Valor Is String Then
            Return "'" & CStr(Valor).Replace("'", "''") & "'"
        End If
        Return Convert.ToString(Valor, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reloads the photo when the hidden record box changes while the photo option is checked.
    ''' </summary>
    Private Sub tbRegistro_TextChanged(sender As Object, e As EventArgs) Handles tbRegistro.TextChanged
        If chbVerFotografia.CheckState = CheckState.Checked Then
            VerFotografia()
        End If
    End Sub
End Class

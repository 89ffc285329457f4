''' <summary>
''' Generates a product code from a code structure of ucEstructuras: each level the structure uses
''' (a character count above 0) takes one of the codes captured for it (the level's table of the
''' structure), or a typed one of the level's type and length; Generar joins them in level order
''' into tbCodigo, Aceptar hands the code on through Codigo and raises CerrarElControl, Cancelar
''' raises it with no code. Servidor, BaseDeDatos, DGyCP and NombreDeUsuario are set before
''' InicializarControl, which reads the structures.
''' </summary>
Public Class ucGeneradorDeCodigos

    Public Event CerrarElControl()

    Private pServidor As String = ""
    Private pBaseDeDatos As String = ""
    Private pDGyCP As DataSet = Nothing
    Private pNombreDeUsuario As String = ""
    Private pCodigo As String = ""

    Private dtEstructuras As DataTable = Nothing
    Private pCargando As Boolean = False

    Dim oProcGenerales As New clsProcGenerales.clsProcGenerales
    Dim oMantConfGDC As New clsAVI7N.clsMantConfGDC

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
    Public WriteOnly Property NombreDeUsuario() As String
        Set(ByVal value As String)
            pNombreDeUsuario = value
        End Set
    End Property
    ''' <summary>
    ''' The code accepted with Aceptar; empty until then and after Cancelar.
    ''' </summary>
    Public ReadOnly Property Codigo() As String
        Get
            Return pCodigo
        End Get
    End Property

    Private Function Niveles() As ComboBox()
        Return {cmbNivel1, cmbNivel2, cmbNivel3, cmbNivel4, cmbNivel5, cmbNivel6}
    End Function

    Private Function Etiquetas() As Label()
        Return {lblNivel1, lblNivel2, lblNivel3, lblNivel4, lblNivel5, lblNivel6}
    End Function

    ''' <summary>
    ''' Reads the structures into cmbEstructura and shows the levels of the first one.
    ''' </summary>
    Public Sub InicializarControl()
        pCodigo = ""
        tbCodigo.Text = ""
        pCargando = True
        dtEstructuras = oMantConfGDC.DSHistorialDeConfiguracionesGDC(pBaseDeDatos, pServidor).Tables("HCGDC")
        dtEstructuras.Columns.Add("Texto", GetType(String))
        For Each renglon As DataRow In dtEstructuras.Rows
            Dim Texto As String = renglon("Id").ToString & " " & renglon("Uso").ToString.Trim
            For n As Integer = 1 To 6
                If CInt(renglon("CantidadDeCaracteresN" & n)) > 0 Then
                    Texto &= " " & oProcGenerales.ArmaNivel(renglon("CantidadDeCaracteresN" & n), renglon("TipoDeCaracteresN" & n).ToString)
                End If
            Next
            renglon("Texto") = Texto
        Next
        cmbEstructura.DisplayMember = "Texto"
        cmbEstructura.ValueMember = "Id"
        cmbEstructura.DataSource = dtEstructuras
        pCargando = False
        If dtEstructuras.Rows.Count > 0 Then
            cmbEstructura.SelectedIndex = 0
            MostrarNiveles()
        Else
            MsgBox("No hay estructuras de código configuradas. Configure una en Herramientas > Configura generador de códigos.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "GENERADOR DE CODIGOS")
        End If
    End Sub

    ''' <summary>
    ''' Shows, for each level of the chosen structure, its description and pattern, and the codes
    ''' captured for it; an unused level is hidden.
    ''' </summary>
    Private Sub MostrarNiveles()
        Dim Estructura As DataRow = EstructuraSeleccionada()
        tbCodigo.Text = ""
        For n As Integer = 1 To 6
            Dim cmb As ComboBox = Niveles()(n - 1)
            Dim lbl As Label = Etiquetas()(n - 1)
            cmb.Items.Clear()
            cmb.Text = ""
            Dim Usado As Boolean = Estructura IsNot Nothing AndAlso CInt(Estructura("CantidadDeCaracteresN" & n)) > 0
            cmb.Visible = Usado
            lbl.Visible = Usado
            If Usado Then
                lbl.Text = Estructura("DescripcionN" & n).ToString.Trim & " (" & oProcGenerales.ArmaNivel(Estructura("CantidadDeCaracteresN" & n), Estructura("TipoDeCaracteresN" & n).ToString) & ")"
                Dim Rs As OleDb.OleDbDataReader = Nothing
                Select Case n
                    Case 1 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel1(pBaseDeDatos, pServidor)
                    Case 2 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel2(pBaseDeDatos, pServidor)
                    Case 3 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel3(pBaseDeDatos, pServidor)
                    Case 4 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel4(pBaseDeDatos, pServidor)
                    Case 5 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel5(pBaseDeDatos, pServidor)
                    Case 6 : Rs = oMantConfGDC.GeneracionDeConfiguracionLocalNivel6(pBaseDeDatos, pServidor)
                End Select
                While Rs.Read()
                    If CInt(Rs("IdEstructura")) = CInt(Estructura("Id")) Then
                        cmb.Items.Add(Rs("Codigo").ToString.Trim)
                    End If
                End While
                Rs.Close()
            End If
        Next
    End Sub

    Private Function EstructuraSeleccionada() As DataRow
        If dtEstructuras Is Nothing OrElse cmbEstructura.SelectedIndex < 0 OrElse cmbEstructura.SelectedIndex >= dtEstructuras.Rows.Count Then
            Return Nothing
        End If
        Return dtEstructuras.Rows(cmbEstructura.SelectedIndex)
    End Function

    ''' <summary>
    ''' Joins the levels' codes in order; a level left empty, or whose code is not of its length
    ''' and type (A letters, X letters and digits, N digits), stops it with a message.
    ''' </summary>
    Private Function GenerarCodigo() As String
        Dim Estructura As DataRow = EstructuraSeleccionada()
        If Estructura Is Nothing Then Return ""
        Dim Generado As String = ""
        For n As Integer = 1 To 6
            Dim Cantidad As Integer = CInt(Estructura("CantidadDeCaracteresN" & n))
            If Cantidad > 0 Then
                Dim Tipo As String = Estructura("TipoDeCaracteresN" & n).ToString
                Dim Parte As String = Niveles()(n - 1).Text.Trim.ToUpper
                Dim Valido As Boolean = Parte.Length = Cantidad
                For Each c As Char In Parte
                    Select Case Tipo
                        Case "A" : Valido = Valido And Char.IsLetter(c)
                        Case "X" : Valido = Valido And Char.IsLetterOrDigit(c)
                        Case "N" : Valido = Valido And Char.IsDigit(c)
                    End Select
                Next
                If Not Valido Then
                    MsgBox("El nivel " & n & " (" & Estructura("DescripcionN" & n).ToString.Trim & ") debe tener " & Cantidad & " caracteres del tipo " & oProcGenerales.ArmaNivel(Cantidad, Tipo) & ". Verifique", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "NIVEL INCOMPLETO")
                    Niveles()(n - 1).Focus()
                    Return ""
                End If
                Generado &= Parte
            End If
        Next
        Return Generado
    End Function

    Private Sub cmbEstructura_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEstructura.SelectedIndexChanged
        If Not pCargando Then MostrarNiveles()
    End Sub

    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        tbCodigo.Text = GenerarCodigo()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If tbCodigo.Text.Trim.Length = 0 Then tbCodigo.Text = GenerarCodigo()
        If tbCodigo.Text.Trim.Length > 0 Then
            pCodigo = tbCodigo.Text.Trim
            RaiseEvent CerrarElControl()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        pCodigo = ""
        RaiseEvent CerrarElControl()
    End Sub

End Class

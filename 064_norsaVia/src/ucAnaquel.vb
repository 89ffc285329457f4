''' <summary>
''' The shelf editor that ucAnaqueles opens in frmAnaquel, written from the list and from the sibling
''' editors ucNave and ucZona: it adds (sp_GrabarAnaquel), changes (sp_RegrabarAnaquel) or deletes
''' (sp_BorrarDatosAnaquel, after a confirmation) a shelf of the bay and zone given, through 042's
''' clsMantAnaqueles, and raises CerrarElControl when done.
''' </summary>
Public Class ucAnaquel
    ''' <summary>
    ''' Raised only after the data call reports "OK"; the hosting form hides and closes itself when
    ''' it fires.
    ''' </summary>
    Public Event CerrarElControl()

    Private pSRV As String = Nothing
    Private pBDD As String = Nothing
    Private pAlmacen As Integer = 0
    Private pNave As Integer = 0
    Private pZona As Integer = 0
    Private pRegistro As Integer = 0
    ''' <summary>
    ''' Add mode is the default unless the caller sets ProcesoDeOperacion; every setter must be
    ''' called before InicializarControl, which reads these fields.
    ''' </summary>
    Private pProcesoDeOperacion As Integer = ModoDeOperacion.Agregar_Registro

    Public WriteOnly Property Servidor As String
        Set(value As String)
            pSRV = value
        End Set
    End Property
    Public WriteOnly Property BaseDeDatos As String
        Set(value As String)
            pBDD = value
        End Set
    End Property
    Public WriteOnly Property Almacen As Integer
        Set(value As Integer)
            pAlmacen = value
        End Set
    End Property
    Public WriteOnly Property Nave As Integer
        Set(value As Integer)
            pNave = value
        End Set
    End Property
    Public WriteOnly Property Zona As Integer
        Set(value As Integer)
            pZona = value
        End Set
    End Property
    Public WriteOnly Property Registro As Integer
        Set(value As Integer)
            pRegistro = value
        End Set
    End Property
    Public WriteOnly Property ProcesoDeOperacion As Integer
        Set(value As Integer)
            pProcesoDeOperacion = value
        End Set
    End Property

    ''' <summary>Reads the shelf being changed or deleted; deleting leaves its fields locked.</summary>
    Public Sub InicializarControl()
        chbActivo.Checked = True
        ' A zero record means a new shelf, so nothing is read and the fields keep their designer
        ' values, with Activo checked.
        If pRegistro > 0 Then
            Dim rs As OleDb.OleDbDataReader = oMantAnaqueles.ConsultaDatosAnaquel(pBDD, pSRV, pRegistro)
            If rs.Read() Then
                tbDescripcion.Text = rs("Descripcion").ToString.Trim
                For Each c As TextBox In {tbStockMinimo, tbStockMaximo, tbAlto, tbAncho, tbLargo, tbCapacidad, tbPeso}
                    ' Each box reads the column named after it minus its two-letter prefix, e.g.
                    ' tbAlto reads column "Alto", so renaming a box breaks the lookup.
                    c.Text = rs(c.Name.Substring(2)).ToString
                Next
                chbActivo.Checked = CBool(rs("Activo"))
            End If
            rs.Close()
        End If
        If pProcesoDeOperacion = ModoDeOperacion.Borrar_Registro Then
            For Each c As Control In Controls
                ' Only the accept button stays usable, so the user sees the values read-only but
                ' can still confirm the delete.
                If Not c Is btnAceptar Then c.Enabled = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Blank or non-numeric text becomes 0 instead of raising an error, so empty measurements are
    ''' saved as zero.
    ''' </summary>
    Private Function Valor(c As TextBox) As Decimal
        If IsNumeric(c.Text) Then Return CDec(c.Text)
        Return 0
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim rs As OleDb.OleDbDataReader = Nothing
        If pProcesoDeOperacion = ModoDeOperacion.Borrar_Registro Then
            ' The default button is No; declining returns before any data call, so the reader
            ' below is never used unassigned.
            If MsgBox("El registro será eliminado. Desea continuar?", vbYesNo + vbQuestion + vbDefaultButton2, "BORRAR REGISTRO") <> vbYes Then Exit Sub
            rs = oMantAnaqueles.BorrarDatosAnaquel(pBDD, pSRV, pRegistro)
        Else
            If tbDescripcion.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar la descripcion del anaquel", MsgBoxStyle.Exclamation, "DESCRIPCION")
                Exit Sub
            End If
            ' Volume is derived, not entered: alto 2, ancho 3 and largo 4 give 24, and any blank
            ' dimension makes it 0.
            Dim Volumen As Decimal = Valor(tbAlto) * Valor(tbAncho) * Valor(tbLargo)
            If pProcesoDeOperacion = ModoDeOperacion.Agregar_Registro Then
                rs = oMantAnaqueles.GrabarDatosAnaquel(pBDD, pSRV, pAlmacen, pNave, pZona, tbDescripcion.Text.Trim, Valor(tbStockMinimo), Valor(tbStockMaximo),
                                                       Valor(tbAlto), Valor(tbAncho), Valor(tbLargo), Volumen, Valor(tbCapacidad), Valor(tbPeso))
            Else
                rs = oMantAnaqueles.RegrabarDatosAnaquel(pBDD, pSRV, pAlmacen, pNave, pZona, pRegistro, tbDescripcion.Text.Trim, Valor(tbStockMinimo), Valor(tbStockMaximo),
                                                         Valor(tbAlto), Valor(tbAncho), Valor(tbLargo), Volumen, Valor(tbCapacidad), Valor(tbPeso), chbActivo.Checked)
            End If
        End If
        ' Success needs a returned row whose Resultado is "OK"; in modify mode no message is shown
        ' before the control closes.
        If rs.Read() AndAlso rs("Resultado") = "OK" Then
            Select Case pProcesoDeOperacion
                Case ModoDeOperacion.Agregar_Registro
                    MsgBox("El registro ha sido grabado con el numero " & rs("Llave").ToString, MsgBoxStyle.Information, "REGISTRO GRABADO")
                Case ModoDeOperacion.Borrar_Registro
                    MsgBox("El registro ha sido borrado", MsgBoxStyle.Information, "REGISTRO BORRADO")
            End Select
            ' The reader is closed before the event is raised, because the host form closes in
            ' response to it.
            rs.Close()
            RaiseEvent CerrarElControl()
        Else
            rs.Close()
            MsgBox("Ha ocurrido un error al procesar el anaquel.", MsgBoxStyle.Critical, "ANAQUELES")
        End If
    End Sub
End Class

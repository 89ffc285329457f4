''' <summary>
''' Daily supplier payments (Terceros > Proveedores > Pagos diarios, 046 frmCXPDiarios): for the
''' chosen day, the totals owed late, today and later (clsMantCXP.DSInformacionDeCXP, table
''' "Resumen") and the instalments due up to that day that are still owed or were paid on it
''' ("Matriz"), with what was paid and what is left.
''' </summary>
Public Class ucCXPDiaria
    Inherits System.Windows.Forms.UserControl

    Private pServidor As String
    Private pBaseDeDatos As String
    Private pDGyCP As DataSet
    Private pAlmacen As Integer
    Private pMonedaNacional As String
    ''' <summary>
    ''' Cargando stays True until Load has set the date, so the ValueChanged that this first
    ''' assignment raises does not run a query of its own.
    ''' </summary>
    Private Cargando As Boolean = True
    Private oMantCXP As New clsALVIVIO.clsMantCXP

    Friend WithEvents dtpFechaActual As New DateTimePicker With {.Name = "dtpFechaActual", .Format = DateTimePickerFormat.Short, .Location = New Point(8, 8), .Width = 110}
    Friend WithEvents btnBuscar As New Button With {.Name = "btnBuscar", .Text = "&Buscar", .Location = New Point(126, 7)}
    Friend WithEvents tbRetrasado As New TextBox With {.Name = "tbRetrasado", .ReadOnly = True, .Location = New Point(300, 8), .Width = 110, .TextAlign = HorizontalAlignment.Right}
    Friend WithEvents tbHoy As New TextBox With {.Name = "tbHoy", .ReadOnly = True, .Location = New Point(490, 8), .Width = 110, .TextAlign = HorizontalAlignment.Right}
    Friend WithEvents tbFuturo As New TextBox With {.Name = "tbFuturo", .ReadOnly = True, .Location = New Point(680, 8), .Width = 110, .TextAlign = HorizontalAlignment.Right}
    Friend WithEvents dgvMatrizCXP As New DataGridView With {.Name = "dgvMatrizCXP", .Location = New Point(0, 40), .ReadOnly = True, .AllowUserToAddRows = False,
        .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}

    ''' <summary>
    ''' Controls sit at fixed coordinates, and the grid's four-side anchor lets it grow with the
    ''' control below the row of date, button and totals.
    ''' </summary>
    Public Sub New()
        Size = New Size(800, 500)
        dgvMatrizCXP.Size = New Size(800, 460)
        Controls.AddRange({dtpFechaActual, btnBuscar,
                           New Label With {.Text = "Retrasado", .Location = New Point(230, 11), .AutoSize = True}, tbRetrasado,
                           New Label With {.Text = "Hoy", .Location = New Point(450, 11), .AutoSize = True}, tbHoy,
                           New Label With {.Text = "Futuro", .Location = New Point(630, 11), .AutoSize = True}, tbFuturo,
                           dgvMatrizCXP})
    End Sub

    ''' <summary>
    ''' Servidor and BaseDeDatos go straight into the query that Load runs, so they must be set
    ''' before the control is shown.
    ''' </summary>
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
    Public WriteOnly Property MonedaNacional As String
        Set(value As String)
            pMonedaNacional = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the date while Cargando is still True and only then clearing it makes the first
    ''' display run exactly one query.
    ''' </summary>
    Private Sub ucCXPDiaria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtpFechaActual.Value = Now
        Cargando = False
        LlenarMatrizDeCXP()
    End Sub

    ''' <summary>
    ''' After loading, every date change refreshes at once, and Buscar repeats the same query for
    ''' the date already shown.
    ''' </summary>
    Private Sub dtpFechaActual_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaActual.ValueChanged
        If Not Cargando Then LlenarMatrizDeCXP()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LlenarMatrizDeCXP()
    End Sub

    ''' <summary>
    ''' The chosen day is sent in MascaraFechaAMD format, and one DataSet supplies both the totals
    ''' ("Resumen") and the grid ("Matriz").
    ''' </summary>
    Private Sub LlenarMatrizDeCXP()
        Cursor = Cursors.WaitCursor
        Dim ds As DataSet = oMantCXP.DSInformacionDeCXP(pBaseDeDatos, pServidor, Format(dtpFechaActual.Value, MascaraFechaAMD))
        ' With no summary row the three total boxes keep the text from the previous query and are
        ' not cleared.
        If ds.Tables("Resumen").Rows.Count > 0 Then
            With ds.Tables("Resumen").Rows(0)
                tbRetrasado.Text = Format(.Item("TotalPorPagarRetrasado"), MascaraMoneda)
                tbHoy.Text = Format(.Item("TotalAPagarHoy"), MascaraMoneda)
                tbFuturo.Text = Format(.Item("TotalPorPagarFuturo"), MascaraMoneda)
            End With
        End If
        ' Binding a new table rebuilds the grid's columns, so the money format and right alignment
        ' are applied again after every bind, to each Decimal column only.
        dgvMatrizCXP.DataSource = ds.Tables("Matriz")
        For Each Columna As DataGridViewColumn In dgvMatrizCXP.Columns
            If Columna.ValueType Is GetType(Decimal) Then
                Columna.DefaultCellStyle.Format = MascaraMonedaSS
                Columna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        Next
        Cursor = Cursors.Default
    End Sub
End Class

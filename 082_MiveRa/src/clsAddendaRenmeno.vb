''' <summary>
''' Wrapper that 056's till creates to capture a customer's Renmeno addenda after an invoice
''' (written from ucCaja's call): ucMiveRa in a dialog, filled with the invoice's serie, folio,
''' lines, line taxes and totals. CodigoDeFin is ucMiveRa's answer: "OK" when the addenda was
''' registered and put into the invoice's XML, "CANCELADO" when the dialog was left without it.
''' </summary>
Public Class clsAddendaRenmeno
    Public Property NombreXML As String
    Public Property Almacen As Integer
    Public Property Servidor As String
    Public Property BaseDeDatos As String
    Public Property Serie As String
    Public Property Folio As String
    Public Property TipoDeDocumento As String
    Public Property Detalle As Object
    Public Property DetImpRet As Object
    Public Property DetImpTra As Object
    Public Property SubTotal As Decimal
    Public Property Total As Decimal
    Public Property CodigoDeFin As String = ""

    Public Sub CapturarInformacion()
        Dim Forma As New Form With {.Text = "ADDENDA RENMENO", .StartPosition = FormStartPosition.CenterScreen,
                                    .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False}
        Dim Captura As New ucMiveRa
        With Captura
            .NombreXML = NombreXML
            .Almacen = Almacen
            .Servidor = Servidor
            .BaseDeDatos = BaseDeDatos
            .aSerie = Serie
            .aFolio = Folio
            .aTipoDeDocumento = TipoDeDocumento
            .aDetalle = Detalle
            .aDetImpRet = PorRenglon(DetImpRet)
            .aDetImpTra = PorRenglon(DetImpTra)
            .aSubTotal = SubTotal
            .aTotal = Total
        End With
        Forma.ClientSize = Captura.Size
        Forma.Controls.Add(Captura)
        AddHandler Captura.SalirDeAddenda, Sub() Forma.Close()
        Captura.InicializarControl()
        Forma.ShowDialog()
        CodigoDeFin = Captura.CodigoDeFin
        Forma.Dispose()
    End Sub

    ''' <summary>
    ''' The till keeps its line taxes as one array (line, field, tax); ucMiveRa takes one (field,
    ''' tax) array per line.
    ''' </summary>
    Private Function PorRenglon(ByVal Impuestos As Object) As Object
        If Not TypeOf Impuestos Is Object(,,) Then Return Impuestos
        Dim Todos = CType(Impuestos, Object(,,))
        Dim Renglones(UBound(Todos, 1))(,) As Object
        For r = 0 To UBound(Todos, 1)
            Renglones(r) = New Object(UBound(Todos, 2), UBound(Todos, 3)) {}
            For c = 0 To UBound(Todos, 2)
                For k = 0 To UBound(Todos, 3)
                    Renglones(r)(c, k) = Todos(r, c, k)
                Next
            Next
        Next
        Return Renglones
    End Function
End Class

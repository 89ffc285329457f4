Module mdlProcesosGenerales


    ''' <summary>
    ''' Only the first row is read, and its name is trimmed; with no rows, Nombre is set to ""
    ''' and False is returned, so callers always get a defined name.
    ''' </summary>
    Public Function BuscarInformacionDelCliente(Servidor As String, BaseDeDatos As String, Cliente As Integer, ByRef Nombre As String) As Boolean
        Dim Resultado As Boolean = False
        Dim MySQLDataReader As OleDb.OleDbDataReader = Nothing

        ' The helper takes the database before the server, which is the reverse of this
        ' function's parameter order.
        MySQLDataReader = oMantClientes.ConsultaDatosClientes(BaseDeDatos, Servidor, Cliente)
        If MySQLDataReader.HasRows Then
            MySQLDataReader.Read()
            Nombre = MySQLDataReader("Nombre").ToString.Trim
            Resultado = True
        Else
            Nombre = ""
            Resultado = False
        End If
        MySQLDataReader.Close()
        Return Resultado
    End Function

    ''' <summary>
    ''' The call is skipped when IdVentaE is zero or negative, so DGyCP is left unchanged in
    ''' that case.
    ''' </summary>
    Public Sub ConsultarVenta(pSRV As String, pBDD As String, Almacen As Integer, IdVentaE As Integer, DGyCP As DataSet, Usuario As String)
        Dim oConsultaVenta As New clsConsVenta.clsConsultaVenta

        If IdVentaE > 0 Then
            ' DGyCP is handed over for the query to work on, and the last argument is always
            ' 0.
            oConsultaVenta.ConsultaVenta(pSRV, pBDD, Almacen, DGyCP, IdVentaE, Usuario, 0)
        End If
    End Sub

    Public Sub EnviarNDCAlServidor(pBaseDeDatos As String, pServidor As String, pIdFacturaE As Integer, pIdAbonoE As Integer,
                                   pNombrePDF As String, pArchivoPDF As String,
                                   pNombreXML As String, pArchivoXML As String,
                                   pNombreCPDF As String, pArchivoCPDF As String,
                                   pNombreCXML As String, pArchivoCXML As String)
        ' A fresh object is built on each call, so values from an earlier upload never carry
        ' over into this one.
        oLPDFXML = New clsLevantaPDFXML.clsLevantaNDCPDFyXML
        With oLPDFXML
            .BaseDeDatos = pBaseDeDatos
            .Servidor = pServidor
            .IdFacturaE = pIdFacturaE
            .IdAbonoE = pIdAbonoE

            .NombrePDF = pNombrePDF
            .ArchivoPDF = pArchivoPDF
            .NombreXML = pNombreXML
            .ArchivoXML = pArchivoXML

            .NombreCPDF = pNombreCPDF
            .ArchivoCPDF = pArchivoCPDF
            .NombreCXML = pNombreCXML
            .ArchivoCXML = pArchivoCXML

            ' Actualizar is assigned last, after every name and path has been set.
            .Actualizar = True
        End With
    End Sub


    ''' <summary>
    ''' Both combos are cleared first, so when no configuration row exists they are left with
    ''' nothing selected.
    ''' </summary>
    Public Sub LlamarRegistroPredeterminado(BDD As String, SVR As String, ALM As Integer, ByRef cmbMembrete As ComboBox, ByRef cmbLeyenda As ComboBox)
        Dim MySQLDataSet = New DataSet
        Dim MySQLDTRow As DataRow
        Dim MySQLDataReader As OleDb.OleDbDataReader = Nothing

        cmbMembrete.SelectedIndex = -1
        cmbLeyenda.SelectedIndex = -1
        ' The table is added by name before Load so the reader's rows land in the "ConfNDC"
        ' table that is read below.
        MySQLDataSet.Tables.Add("ConfNDC")
        MySQLDataReader = New clsGARLERA7N.clsMantNDCCliente().ConsultaConfiguracionNDC(BDD, SVR, ALM)

        If MySQLDataReader.HasRows Then
            MySQLDataSet.Tables("ConfNDC").Load(MySQLDataReader)

            If MySQLDataSet.Tables.Contains("ConfNDC") AndAlso MySQLDataSet.Tables("ConfNDC").Rows.Count > 0 Then
                ' Only the first configuration row is used, even if the query returns more
                ' than one.
                MySQLDTRow = MySQLDataSet.Tables("ConfNDC").Rows(0)

                ' SelectedValue is matched against each combo's value member, so the
                ' IdMembreteNDC and IdLeyendaNDC columns must hold the same kind of keys as
                ' the combos.
                cmbMembrete.SelectedValue = MySQLDTRow("IdMembreteNDC")
                cmbLeyenda.SelectedValue = MySQLDTRow("IdLeyendaNDC")

            End If
        End If
        MySQLDataReader.Close()
    End Sub

End Module

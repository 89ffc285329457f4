' Saves a purchase edited in this control and its tax lines, taking header fields from text boxes
' and date pickers and detail values from fixed column positions of dgvProductos. Every database
' step goes through oMantCompras, which returns a reader whose first row carries a "Resultado"
' flag and, on success, the new id. ModificarCompraDetalle feeds the detail id it gets back into
' ModificarImpuestosDetalle, once per qualifying row of dgvImpRet and dgvImpTra. The Registrar
' methods share pIdCompraE as the header id, so it must hold the header id before details or taxes
' are registered. Failures show a message box and return False or 0.
Partial Public Class ucSubDividirProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sent by RegistrarCompra in the argument slot where ActualizarRegistroSubdivisionEncabezado
    ''' sends the number typed in tbProveedor.
    ''' </summary>
    Private pPRO As Object

    Public Delegate Sub CerrarElControlEventHandler()

#Region "MODIFICAR"

    ''' <summary>
    ''' Sends row Renglon of dgvProductos as an updated purchase detail, then rewrites that detail's
    ''' tax lines using the IdCompraD the update returns. Returns False when the result is not "OK"
    ''' or the reader has no rows. A failed tax-line call shows its own message but does not change
    ''' this result.
    ''' </summary>
    Private Function ModificarCompraDetalle(IdCompra As Integer, Renglon As Integer) As Boolean
        Dim bRegresar = True
        Dim reader As OleDb.OleDbDataReader = Nothing

        Dim RNT As String = Nothing
        Dim IDPROD As Integer = 0
        Dim PROD As String = Nothing
        Dim CLAVESAT As Object = Nothing
        Dim UPR As String = Nothing
        Dim STK As Object = Nothing
        ' These values are fixed and do not come from the grid: CTE is always 1, STK, UTE and ELT
        ' stay Nothing, and LOTE, CADUC and REFER are sent as DBNull.
        Dim CTE As Decimal = 1
        Dim UTE As String = Nothing
        Dim COS As Decimal = 0
        Dim IMP As Decimal = 0
        Dim ELT As Object = Nothing
        Dim PESO As Decimal = 0
        Dim IDCMPD As Integer = 0
        Dim LOTE As Object = DBNull.Value
        Dim CADUC As Object = DBNull.Value
        Dim REFER As Object = DBNull.Value

        ' Grid columns by position: 3 is RNT, 1 the product id, 4 the product text, 7 UPR, 2 the
        ' cost, 9 IMP, 5 IDCMPD and 6 the weight. The implicit conversions into Integer and
        ' Decimal throw if a numeric column holds non-numeric text.
        RNT = Me.dgvProductos.Rows(Renglon).Cells(3).Value
        IDPROD = Me.dgvProductos.Rows(Renglon).Cells(1).Value
        PROD = Me.dgvProductos.Rows(Renglon).Cells(4).Value

        ' A blank or all-space SAT key is stored as DBNull rather than as an empty string.
        CLAVESAT = Me.dgvProductos.Rows(Renglon).Cells(gp_ClaveSAT).Value.ToString.Trim

        If (CLAVESAT.Trim = "") Then
            CLAVESAT = DBNull.Value
        End If
        UPR = Me.dgvProductos.Rows(Renglon).Cells(7).Value
        COS = Me.dgvProductos.Rows(Renglon).Cells(2).Value
        IMP = Me.dgvProductos.Rows(Renglon).Cells(9).Value
        IDCMPD = Me.dgvProductos.Rows(Renglon).Cells(5).Value
        PESO = Me.dgvProductos.Rows(Renglon).Cells(6).Value

        reader = oMantCompras.ModificarCompraDetalle(pBaseDeDatos, pServidor, IdCompra, RNT, IDPROD, PROD, CLAVESAT, UPR, STK, CTE, UTE, COS, IMP, ELT, IDCMPD, PESO, LOTE, CADUC, REFER, pNombreDeUsuario, Now)

        If reader.HasRows Then
            reader.Read()
            If reader("Resultado") = "OK" Then

                Dim num As Integer = reader("IdCompraD")

                ' The first qualifying row of each tax grid passes EliminarRegistros True and
                ' later rows pass False. The flag is reset before the second grid. For example,
                ' retention amounts 0, 5 and 3 give no call for row 0, True for row 1 and False
                ' for row 2.
                Dim bElPrimero = True
                bElPrimero = True

                For i = 0 To dgvImpRet.Rows.Count - 1
                    ' Only rows whose column 5 is numeric and greater than zero are sent. Column 0
                    ' becomes Secuencia and column 7 becomes Porcentaje.
                    If IsNumeric(dgvImpRet(5, i).Value) Then
                        'Si hay importe entonces
                        If dgvImpRet(5, i).Value > 0 Then
                            ModificarImpuestosDetalle(IdCompra, num, dgvImpRet(0, i).Value, "R", dgvImpRet(7, i).Value, bElPrimero)
                            bElPrimero = False

                        End If
                    End If
                Next i

                bElPrimero = True
                For i = 0 To dgvImpTra.Rows.Count - 1
                    If IsNumeric(dgvImpTra(5, i).Value) Then
                        'Si hay importe entonces
                        If dgvImpTra.Rows(i).Cells(0).Value = IDPROD Then
                            If dgvImpTra(5, i).Value > 0 Then
                                ModificarImpuestosDetalle(IdCompra, num, dgvImpTra(0, i).Value, "T", dgvImpTra(7, i).Value, bElPrimero)
                                bElPrimero = False

                            End If
                        End If
                    End If

                Next
            Else
                MsgBox("Ocurrio un error al registrar producto: " & Me.dgvProductos.Rows(Renglon).Cells(3).Value & ". Notifiquelo a su administrador de sistemas.", vbCritical, "ERROR AL REGISRAR PRODUCTO")
                bRegresar = False
            End If
        Else
            bRegresar = False
        End If
        ' This is reached on every path, so the reader is closed whether the update succeeded or
        ' not.
        If reader IsNot Nothing Then reader.Close()

        ' bRegresar is set to False after the error message, and also when the reader has no
        ' rows.
        Return bRegresar
    End Function

    ''' <summary>
    ''' Both "R" and "T" make the same call with the same arguments and differ only in which branch
    ''' runs. Any other type makes no call, leaves reader as Nothing and returns True with no
    ''' message. Only "NOK" or an empty reader counts as failure; any other Resultado is success.
    ''' </summary>
    Private Function ModificarImpuestosDetalle(IdCompra As Integer, IdCompraD As Integer, Secuencia As Integer, TipoDeImpuesto As String, Porcentaje As Integer, EliminarRegistros As Boolean) As Boolean
        Dim bRegresar As Boolean = True
        Dim reader As OleDb.OleDbDataReader = Nothing
        If TipoDeImpuesto = "R" Then
            reader = oMantCompras.ModificarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompra, IdCompraD, Secuencia, TipoDeImpuesto, Porcentaje, EliminarRegistros)

            If reader.HasRows Then
                reader.Read()
                If reader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    bRegresar = False
                    'No continua el proceso
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                bRegresar = False
                'No continua el proceso
            End If

        ElseIf TipoDeImpuesto = "T" Then
            reader = oMantCompras.ModificarImpuestoCompraDetalle(pBaseDeDatos, pServidor, IdCompra, IdCompraD, Secuencia, TipoDeImpuesto, Porcentaje, EliminarRegistros)

            If reader.HasRows Then
                reader.Read()
                If reader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    bRegresar = False
                    'No continua el proceso
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                bRegresar = False
                'No continua el proceso
            End If

        End If

        If reader IsNot Nothing Then reader.Close()
        Return bRegresar
    End Function

    ''' <summary>
    ''' Updates header pIdCompraE in pALMCompra. Payment terms come from the caller and the rest
    ''' from the form or fixed defaults. PRO falls back to 0 when tbProveedor is not numeric. Blank
    ''' invoice series, invoice number or note boxes are sent as Nothing, and filled ones are
    ''' trimmed.
    ''' </summary>
    Private Function ActualizarRegistroSubdivisionEncabezado(MDP As String, FDP As String, ANT As Decimal, TPAG As Decimal, TPAGMN As Decimal, PZO As Integer, PDT As Object, APD As Object) As Boolean
        Dim bRegresar As Boolean = True
        Dim reader As OleDb.OleDbDataReader = Nothing

        Dim SCMP As Boolean = False
        Dim PRO As Integer = 0
        Dim CTA As String = ""
        Dim FCMP As Date = Nothing

        Dim SFAC As Object = Nothing
        Dim NFAC As Object = Nothing
        Dim NRMS As Object = Nothing
        Dim FVEN As Object = Nothing
        Dim FPED As Object = Nothing
        Dim FSUR As Object = Nothing

        Dim TCMP As Decimal = 0
        Dim TCMPMN As Decimal = 0
        Dim TIMP As Object = Nothing
        Dim TRET As Decimal = 0
        Dim TRETMN As Decimal = 0
        Dim GTOS As Object = Nothing
        Dim ATC As Decimal = 1
        Dim HAT As Object = Nothing
        Dim TPAGADO As Decimal = 0

        If IsNumeric(tbProveedor.Text) Then
            PRO = tbProveedor.Text
        End If
        FCMP = Me.dtpFecha.Value

        If tbSFactura.Text.Trim.Length > 0 Then
            SFAC = tbSFactura.Text.Trim
        End If

        If tbNFactura.Text.Trim.Length > 0 Then
            NFAC = tbNFactura.Text.Trim
        End If

        If tbNotaORemision.Text.Trim.Length > 0 Then
            NRMS = tbNotaORemision.Text.Trim
        End If

        ' A picker left at its MinDate counts as no date and is sent as DBNull. Otherwise the
        ' picker's value is used.
        If IsDate(Me.dtpFechaPedido.Value) Then
            FPED = Me.dtpFechaPedido.Value
        End If

        If Me.dtpFechaPedido.Value = Me.dtpFechaPedido.MinDate Then
            FPED = DBNull.Value
        End If

        If IsDate(Me.dtpFechaSurtido.Value) Then
            FSUR = Me.dtpFechaSurtido.Value
        End If

        If Me.dtpFechaSurtido.Value = Me.dtpFechaSurtido.MinDate Then
            FSUR = DBNull.Value
        End If

        If TCMP = 0 Then
            FPED = DBNull.Value
        End If

        ' With a term of 0, whatever PDT and APD the caller passed are discarded and sent as
        ' Nothing.
        If PZO = 0 Then
            PDT = Nothing
            APD = Nothing
        End If

        reader = oMantCompras.ActualizarRegistroCompraEncabezado(pBaseDeDatos, pServidor, pIdCompraE, pALMCompra, PRO, CTA, SCMP, FCMP, SFAC, NFAC, NRMS, FVEN, FPED, FSUR, TCMP, TCMPMN, TIMP, TRET, TRETMN, GTOS, ATC, HAT, MDP, FDP, ANT, TPAG, PZO, PDT, APD, TPAGADO, pNombreDeUsuario, Now)

        ' Only an explicit "NOK" returns False. An empty reader returns True with no message.
        If reader.HasRows Then
            reader.Read()
            If reader("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al registrar el producto en COMPRAS. Notifique a su administrador de sistemas.", vbExclamation, "PRODUCTO DE COMPRA")
                bRegresar = False
            Else
                ' The progress form's range runs from 0 to the product row count minus 1, for
                ' example 0 to 4 for five rows.
                Dim fPro As New frmProgressBar With {.ValorMinimo = 0, .ValorMaximo = Me.dgvProductos.Rows.Count - 1, .Valor = 0, .TopMost = True, .StartPosition = FormStartPosition.CenterParent}
                fPro.Show()
                fPro.Dispose()

            End If
        End If
        If reader IsNot Nothing Then reader.Close()


        Return bRegresar

    End Function

    ''' <summary>
    ''' Inserts a new purchase header and returns its IdCompraE. The return value starts as the
    ''' number in tbIdCompraEA, or 0 if that box is not numeric, and is replaced only on "OK". So
    ''' with "57" in the box and a "NOK" result, 57 is returned after the error message, and a
    ''' non-zero return alone does not prove that an insert happened.
    ''' </summary>
    Private Function RegistrarCompra() As Integer
        Dim intRegresar As Integer = 0
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim SCMP As Boolean = False
        Dim CTA As String = ""
        Dim SFAC As Object = Nothing
        Dim NFAC As Object = Nothing
        Dim NRMS As Object = Nothing
        Dim GTOS As Object = Nothing
        Dim FPED As Object = Nothing
        Dim FSUR As Object = Nothing
        Dim TCMP As Decimal = 0
        Dim TCMPMN As Decimal = 0
        Dim HAT As Object = Nothing


        If IsNumeric(tbIdCompraEA.Text) Then
            intRegresar = tbIdCompraEA.Text
        End If


        ' Same MinDate rule as the header update: an untouched picker means no date.
        If Me.dtpFechaPedido.Value = Me.dtpFechaPedido.MinDate Then
            FPED = DBNull.Value
        Else
            FPED = Me.dtpFechaPedido.Value
        End If

        If Me.dtpFechaSurtido.Value = Me.dtpFechaSurtido.MinDate Then
            FSUR = DBNull.Value
        Else
            FSUR = Me.dtpFechaSurtido.Value
        End If

        ' The emptiness check uses the trimmed text, but the untrimmed text is what gets sent.
        If tbSFactura.Text.Trim.Length > 0 Then
            SFAC = tbSFactura.Text
        End If
        If tbNFactura.Text.Trim.Length > 0 Then
            NFAC = tbNFactura.Text
        End If
        If tbNotaORemision.Text.Trim.Length > 0 Then
            NRMS = tbNotaORemision.Text
        End If

        ' The purchase date is the current moment, not dtpFecha as in the header update.
        reader = oMantCompras.RegistrarCompraEncabezado(pBaseDeDatos, pServidor, pALMCompra, pPRO, CTA, SCMP, Now, SFAC, NFAC, NRMS, GTOS, FPED, FSUR, TCMP, TCMPMN, HAT)
        If reader.HasRows Then
            reader.Read()
            If reader("Resultado") = "OK" Then
                intRegresar = reader("IdCompraE")
            Else
                MsgBox("Ocurrio un error al registrar la compra. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR COMPRA (E)")
            End If
        End If
        reader.Close()

        Return intRegresar
    End Function

    ''' <summary>
    ''' Inserts one detail under pIdCompraE, passing Producto through unchanged, and returns the
    ''' IdCompraD from the first row. It returns 0 when no row comes back. Resultado is not read
    ''' here.
    ''' </summary>
    Private Function RegistrarCompraDetalle(Producto As Object) As Integer
        Dim intRegresa As Integer = 0
        Dim reader As OleDb.OleDbDataReader = Nothing

        reader = oMantCompras.RegistrarCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, Producto)
        If reader.HasRows Then
            reader.Read()
            intRegresa = reader("IdCompraD")
        End If
        reader.Close()

        Return intRegresa
    End Function


    ''' <summary>
    ''' Inserts one tax line under pIdCompraE for detail IdCompraD. Each amount is sent both as a
    ''' plain value and as an MN value. As in ModificarImpuestosDetalle, "R" and "T" make the same
    ''' call. Only "NOK" or an empty reader returns False, and an unknown type returns True without
    ''' calling.
    ''' </summary>
    Private Function RegistrarImpuestosDetalle(IdCompraD As Integer, TipoDeImpuesto As String, Impuesto As Object, Tasa As Decimal, Importe As Decimal, ImporteMN As Decimal, Base As Decimal, BaseMN As Decimal, ClaveImpuesto As Object, Porcentaje As Integer) As Boolean
        Dim bRegresar As Boolean = True
        Dim reader As OleDb.OleDbDataReader = Nothing
        If TipoDeImpuesto = "R" Then
            reader = oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, ImporteMN, Base, BaseMN, ClaveImpuesto, Porcentaje)

            If reader.HasRows Then
                reader.Read()
                If reader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    bRegresar = False
                    'No continua el proceso
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                bRegresar = False
                'No continua el proceso
            End If

        ElseIf TipoDeImpuesto = "T" Then
            reader = oMantCompras.RegistrarImpuestoCompraDetalle(pBaseDeDatos, pServidor, pIdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, ImporteMN, Base, BaseMN, ClaveImpuesto, Porcentaje)

            If reader.HasRows Then
                reader.Read()
                If reader("Resultado") = "NOK" Then
                    MsgBox("Ha ocurrido un error al capturar detalle de Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                    bRegresar = False
                    'No continua el proceso
                End If
            Else
                MsgBox("Ha ocurrido un error al capturar la Nota/Factura. Notifique a su administrador de sistemas.", vbCritical, "ERROR AL REGISTRAR DETALLE DE NOTA/FACTURA")
                bRegresar = False
                'No continua el proceso
            End If

        End If
        If reader IsNot Nothing Then reader.Close()

        Return bRegresar
    End Function

#End Region

End Class

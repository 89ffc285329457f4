Partial Public Class ucCompraIndividual
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub CerrarElControlEventHandler()

    ''' <summary>
    ''' Runs the checks in a fixed order: supplier, document type, document number, document total,
    ''' product rows, then the product total for some types. Resultado starts True and the first
    ''' failing check sets it False, shows a message, moves focus to the field to correct and exits,
    ''' so the user sees one problem per call.
    ''' </summary>
    Private Sub ValidaCompra(ByRef Resultado As Boolean)
        Dim lxIdProveedor As Integer = 0
        Dim lxTipoDeDocumento As String = ""
        Dim lxTotalDelDocumento As Decimal = 0
        Dim lxTotalDelDocumentoMN As Decimal = 0
        Dim lxProductosDelDocumento As Integer = 0
        Dim lxTotalDelProductosEnDocumento As Decimal = 0
        Dim lxTotalDelProductosEnDocumentoMN As Decimal = 0

        Resultado = True

        ' Empty or non-numeric supplier text leaves the id at 0, which the supplier check below
        ' rejects.
        If IsNumeric(tbProveedor.Text) = True Then
            lxIdProveedor = CInt(tbProveedor.Text)
        End If

        ' SelectedValue is an Object, so it is converted to String here; with nothing selected the
        ' string is Nothing, and VB's string comparison treats Nothing as equal to "", so the type
        ' check below still catches it.
        lxTipoDeDocumento = cmbTipoDeDocumento.SelectedValue

        ' The *MN text boxes feed separate variables from the plain ones: the total checks and the
        ' type check use the plain document total, while the later match check compares only the
        ' MN pair.
        If IsNumeric(tbTotalSurtido.Text) = True Then
            lxTotalDelDocumento = CDec(tbTotalSurtido.Text)
        End If

        If IsNumeric(tbTotalSurtidoMN.Text) = True Then
            lxTotalDelDocumentoMN = CDec(tbTotalSurtidoMN.Text)
        End If


        ' Counts the grid rows as they stand, without reading their contents.
        lxProductosDelDocumento = dgvProductos.Rows.Count

        If IsNumeric(tbTotalCompra.Text) = True Then
            lxTotalDelProductosEnDocumento = CDec(tbTotalCompra.Text)
        End If

        If IsNumeric(tbTotalCompraMN.Text) = True Then
            lxTotalDelProductosEnDocumentoMN = CDec(tbTotalCompraMN.Text)
        End If


        If lxIdProveedor = 0 Then
            MsgBox("Debe especificar un proveedor de la REMISION/NOTA/FACTURA", MsgBoxStyle.Critical, "PROVEEDOR")
            tbProveedor.Focus()
            Resultado = False
            Exit Sub 'sale de la validación
        End If

        If lxTipoDeDocumento = "" Then
            MsgBox("Debe seleccionar el tipo de documento que ampara la compra FACTURA/REMISION/TRASPASO/INVENTARIO", MsgBoxStyle.Critical, "TIPO DE DOCUMENTO")
            cmbTipoDeDocumento.Select()
            cmbTipoDeDocumento.Focus()
            Resultado = False
            Exit Sub
        Else
            ' Type "F" requires the invoice number box, and every other type requires tbRemision;
            ' either value is trimmed first, so blanks alone count as empty.
            If lxTipoDeDocumento = "F" Then
                If tbNFactura.Text.Trim.Length = 0 Then
                    MsgBox("Debe especificar la serie y número de FACTURA que ampara la compra.", MsgBoxStyle.Critical, "DOCUMENTO")
                    tbSFactura.Select()
                    tbSFactura.Focus()
                    Resultado = False
                    Exit Sub
                End If
            Else
                If tbRemision.Text.Trim.Length = 0 Then
                    MsgBox("Debe especificar el número de documento que ampara la compra REMISION/TRASPASO/INVENTARIO", MsgBoxStyle.Critical, "DOCUMENTO")
                    tbRemision.Select()
                    tbRemision.Focus()
                    Resultado = False
                    Exit Sub
                End If
            End If
        End If

        ' Non-numeric text also lands here, because the variable keeps its initial 0.
        If lxTotalDelDocumento = 0 Then
            MsgBox("Debe indicar el valor del documento que ampara la compra REMISION/FACTURA", MsgBoxStyle.Critical, "TOTAL R. o F.")
            tbTotalSurtido.Focus()
            Resultado = False
            Exit Sub
        End If

        If lxProductosDelDocumento = 0 Then
            MsgBox("Debe agregar los productos del documento REMISION/FACTURA", MsgBoxStyle.Critical, "PRODUCTOS")
            btnAgregarProducto.Focus()
            Resultado = False
            Exit Sub
        End If

        ' Only types I, K and R must match; comparison is exact Decimal equality, so a document MN
        ' total of 1500.00 against products summing to 1499.99 fails, and any other type skips
        ' this test entirely.
        If cmbTipoDeDocumento.SelectedValue = "I" Or cmbTipoDeDocumento.SelectedValue = "K" Or cmbTipoDeDocumento.SelectedValue = "R" Then
            If lxTotalDelProductosEnDocumentoMN <> lxTotalDelDocumentoMN Then
                ' MsgBox is modal, so both totals stay highlighted while the message is open and
                ' return to the control colour once it is dismissed.
                tbTotalSurtidoMN.BackColor = Color.Yellow
                tbTotalCompraMN.BackColor = Color.Yellow
                MsgBox("La suma del valor de los productos del documento REMISION/FACTURA" & Microsoft.VisualBasic.vbNewLine & _
                       "no coincide con el total de la REMISION/FACTURA especificado." & Microsoft.VisualBasic.vbNewLine & _
                       "Verifique.", MsgBoxStyle.Critical, "PRODUCTOS")
                tbTotalSurtidoMN.BackColor = System.Drawing.SystemColors.Control
                tbTotalCompraMN.BackColor = System.Drawing.SystemColors.Control
                ' This is the last check, so no Exit Sub is needed; falling through ends the
                ' method.
                Resultado = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the Leer XL button state from the current control contents on every call, so it
    ''' holds no state of its own. The button is enabled only when Cargando is False, the supplier
    ''' text is a number above 0, the selected type is "I" and pProcesoDeOperacion is 2; every other
    ''' combination disables it.
    ''' </summary>
    Private Sub VerificaSiActivaLeerXL()
        Dim lxIdProveedor As Integer = 0
        Dim lxTipoDeDocumento As String = Nothing
        Dim lxNoDocumento As String = Nothing
        Dim lxTotalDelDocumento As Decimal

        ' While Cargando is True, the button is forced off whatever the fields hold.
        If Cargando = True Then
            'se ignora la actualización
            btnLeerXL.Enabled = False
            Exit Sub
        End If

        If IsNumeric(tbProveedor.Text) = True Then
            lxIdProveedor = CInt(tbProveedor.Text)
        End If

        ' With no item selected the type stays Nothing, which never equals "I", so the button ends
        ' disabled.
        If cmbTipoDeDocumento.SelectedIndex >= 0 Then
            lxTipoDeDocumento = cmbTipoDeDocumento.SelectedValue
        End If

        If tbRemision.Text.Trim.Length > 0 Then
            lxNoDocumento = tbRemision.Text
        End If

        If IsNumeric(tbTotalSurtido.Text) = True Then
            lxTotalDelDocumento = CDec(tbTotalSurtido.Text)
        End If

        'activar el botón de leerXL solo cuando se va a agregar un documento
        'y solo cuando es INVENTARIO de clave Igual procesar un compra del N.Pedido tal o cual

        'si se va a editar renglones del documento EDITAR no está activado

        If lxIdProveedor > 0 And lxTipoDeDocumento = "I" Then
            ' Only the value 2 enables the button; any other value of pProcesoDeOperacion disables
            ' it even when supplier and type qualify.
            If pProcesoDeOperacion = 2 Then
                btnLeerXL.Enabled = True
            Else
                btnLeerXL.Enabled = False
            End If
        Else
            btnLeerXL.Enabled = False
        End If

    End Sub

End Class

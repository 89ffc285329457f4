Imports System.Data
Imports System.Data.OleDb

Imports clsAVI7N
Imports clsAVI7NL

Imports clsProcGenerales
Imports clsArchivosXML

Imports landaLia

Partial Public Class ucProducto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs every check in a fixed order, each guarded by lbResultado. Only the first failing field
    ''' shows a message box and receives the selection and focus, and the later checks are skipped.
    ''' The result is True only if every applicable check passes.
    ''' </summary>
    Private Function ValidarInformacionIntroducida() As Boolean
        Dim lbResultado As Boolean = True

        Dim lnCantidad As Decimal = 0
        Dim lnCosto As Decimal = 0

        ' Both properties are reset before any field checks. The final price check therefore fails
        ' only if the price control sets a non-empty CodigoDeError after this point.
        UcCapturarPrecios1.CodigoDeError = ""
        UcCapturarPrecios1.MensajeDeError = ""


        ' In copy mode these identity checks run before the empty-code check. An empty code
        ' therefore reaches the check below only when pProducto trims to something non-empty.
        If pFormaDeIngreso = "X" Then
            Dim lsCodigoProducto As String = Me.tbProducto.Text.Trim
            Dim lsDescripcionProducto As String = Me.tbDescripcion.Text.Trim

            If lsCodigoProducto.Trim = pProducto.Trim Then
                MsgBox("Debe especificar un código de producto diferente al origen", MsgBoxStyle.Exclamation, "CODIGO DE PRODUCTO")
                Me.tbProducto.Select()
                Me.tbProducto.Focus()
                lbResultado = False
            End If

            If lbResultado Then
                If lsDescripcionProducto.Trim = DescripcionOriginal.Trim Then
                    MsgBox("Debe especificar una descripcion de producto diferente al origen", MsgBoxStyle.Exclamation, "DESCRIPCION DE PRODUCTO")
                    Me.tbDescripcion.Select()
                    Me.tbDescripcion.Focus()
                    lbResultado = False
                End If
            End If
        End If

        If lbResultado Then
            ' Len is taken after Trim, so a code made only of spaces counts as missing.
            If Len(Me.tbProducto.Text.Trim) = 0 Then
                MsgBox("Debe especificar un número de producto", MsgBoxStyle.Exclamation, "NUMERO DE PRODUCTO")
                Me.tbProducto.Select()
                Me.tbProducto.Focus()
                lbResultado = False
            End If
        End If


        If lbResultado Then
            ' Text that is not numeric leaves lnCantidad at 0, so the one zero message covers both
            ' cases. For example, "abc" stays 0 and fails, "0.00" converts to 0 and fails, and
            ' "-5" converts to -5 and passes, because only zero is rejected.
            If IsNumeric(Me.tbCantidad.Text.Trim) Then
                lnCantidad = Me.tbCantidad.Text
            End If

            If lnCantidad = 0 Then
                MsgBox("Debe especificar una cantidad de producto", MsgBoxStyle.Exclamation, "CANTIDAD DE PRODUCTO")
                Me.tbCantidad.Select()
                Me.tbCantidad.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            If Len(Me.tbDescripcion.Text.Trim) = 0 Then
                MsgBox("Debe especificar la descripcion del producto", MsgBoxStyle.Exclamation, "DESCRIPCION DEL PRODUCTO")
                Me.tbDescripcion.Select()
                Me.tbDescripcion.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            ' With And, the check fails only when both the SAT key and the SAT description are
            ' empty. Filling either one is enough. Both operands are evaluated, but neither can
            ' fail on a text box's Text.
            If Len(Me.tbClaveSAT.Text.Trim) = 0 And Me.tbDescripcionSAT.Text.Trim.Length = 0 Then
                MsgBox("Debe especificar la clave de producto SAT", MsgBoxStyle.Exclamation, "CLAVE DE PRODUCTO SAT")
                Me.tbClaveSAT.Select()
                Me.tbClaveSAT.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            ' SelectedIndex is -1 when no list item is selected. The same rule applies to unit,
            ' department, family and the storage combos below.
            If Me.cmbPresentacion.SelectedIndex < 0 Then
                MsgBox("Debe asignar una presentacion del producto", MsgBoxStyle.Exclamation, "PRESENTACION")
                Me.cmbPresentacion.Select()
                Me.cmbPresentacion.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            ' The content value is not trimmed here, unlike the quantity. Non-numeric text and
            ' zero lead to the same message, in separate branches.
            If IsNumeric(Me.tbContenido.Text) Then
                If CDbl(Me.tbContenido.Text) = 0 Then
                    MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                    Me.tbContenido.Select()
                    Me.tbContenido.Focus()
                    lbResultado = False
                End If
            Else
                MsgBox("Debe especificar la cantidad de la presentacion del producto", MsgBoxStyle.Exclamation, "CANTIDAD DE LA PRESENTACION")
                Me.tbContenido.Select()
                Me.tbContenido.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            If Me.cmbUnidadDeMedida.SelectedIndex < 0 Then
                MsgBox("Debe asignar una unidad de medida del producto", MsgBoxStyle.Exclamation, "UNIDAD DE MEDIDA")
                Me.cmbUnidadDeMedida.Select()
                Me.cmbUnidadDeMedida.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            If Me.cmbDepartamento.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a un departamento", MsgBoxStyle.Exclamation, "DEPARTAMENTO")
                Me.cmbDepartamento.Select()
                Me.cmbDepartamento.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            If Me.cmbFamilia.SelectedIndex < 0 Then
                MsgBox("Debe asignar el producto a una familia", MsgBoxStyle.Exclamation, "FAMILIA")
                Me.cmbFamilia.Select()
                Me.cmbFamilia.Focus()
                lbResultado = False
            End If
        End If

        ' Storage location is required only in mode "I". It is checked from the widest level to
        ' the narrowest: warehouse, nave, zone, then shelf.
        If pFormaDeIngreso = "I" Then

            If lbResultado Then
                If Me.cmbAlmacen.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un almacen de deposito del producto", MsgBoxStyle.Exclamation, "ALMACEN")
                    Me.cmbAlmacen.Select()
                    Me.cmbAlmacen.Focus()
                    lbResultado = False
                End If
            End If

            If lbResultado Then
                If Me.cmbNave.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una nave de deposito del producto", MsgBoxStyle.Exclamation, "NAVE")
                    Me.cmbNave.Select()
                    Me.cmbNave.Focus()
                    lbResultado = False
                End If
            End If

            If lbResultado Then
                If Me.cmbZona.SelectedIndex < 0 Then
                    MsgBox("Debe asignar una zona de deposito del producto", MsgBoxStyle.Exclamation, "ZONA")
                    Me.cmbZona.Select()
                    Me.cmbZona.Focus()
                    lbResultado = False
                End If
            End If

            If lbResultado Then
                If Me.cmbAnaquel.SelectedIndex < 0 Then
                    MsgBox("Debe asignar un anaquel de deposito del producto", MsgBoxStyle.Exclamation, "ANAQUEL")
                    Me.cmbAnaquel.Select()
                    Me.cmbAnaquel.Focus()
                    lbResultado = False
                End If
            End If

        End If


        If lbResultado Then
            ' Uses the same pattern as the quantity. Non-numeric text leaves lnCosto at 0, which
            ' triggers the cost message, so a cost of exactly zero is rejected but negative costs
            ' pass.
            If IsNumeric(Me.tbCosto.Text) Then
                lnCosto = Me.tbCosto.Text

            End If

            If lnCosto = 0 Then
                MsgBox("Debe especificar el costo del producto", MsgBoxStyle.Exclamation, "COSTO DEL PRODUCTO")
                Me.tbCosto.Select()
                Me.tbCosto.Focus()
                lbResultado = False
            End If
        End If

        If lbResultado Then
            ' The comparison > "" is true for any non-empty code. A Nothing code compares as an
            ' empty string, so it passes.
            If UcCapturarPrecios1.CodigoDeError > "" Then
                MsgBox("Error " & UcCapturarPrecios1.CodigoDeError.Trim & " " & UcCapturarPrecios1.MensajeDeError.Trim, MsgBoxStyle.Exclamation, "IMPUESTOS")
                Me.UcCapturarPrecios1.Select()
                Me.UcCapturarPrecios1.Focus()
                lbResultado = False
            End If
        End If

        Return lbResultado
    End Function

    ''' <summary>
    ''' Reads the first row's RegistroExistente value and returns 1 or 2 unchanged. It returns 0 for
    ''' any other value, and also when the lookup returns no rows, but only a non-empty result with
    ''' another value records pNumeroDeProductoAnterior. The code is sent trimmed.
    ''' </summary>
    Private Function ValidarSiExisteElProducto() As Integer
        Dim lnRetorno As Integer = 0
        Dim lrDatosProducto As OleDb.OleDbDataReader = Nothing

        lrDatosProducto = oMantCompras.VerificaExistenciaDelProducto(pBDD, pSRV, Me.tbProducto.Text.Trim)
        If lrDatosProducto.HasRows Then
            lrDatosProducto.Read()
            ' Item returns an Object, so comparing it with 1 relies on late-bound conversion. A
            ' value that cannot be converted to a number would raise an exception here.
            If lrDatosProducto.Item("RegistroExistente") = 1 Then
                lnRetorno = 1
            Else
                If lrDatosProducto.Item("RegistroExistente") = 2 Then
                    lnRetorno = 2
                Else
                    lnRetorno = 0
                    pNumeroDeProductoAnterior = Me.tbProducto.Text
                End If
            End If

        End If

        lrDatosProducto.Close()

        Return lnRetorno

    End Function

    ''' <summary>
    ''' Parameterless delegate signature for handlers of the control-closing notification.
    ''' </summary>
    Public Delegate Sub CerrarElControlEventHandler()
End Class

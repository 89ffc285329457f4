Partial Public Class ucCXPagar
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Steps one page back on the active tab and re-runs that tab's query. The target page is the
    ''' number in tbPagina minus one, and never below 1. The page and page-count boxes are rewritten
    ''' at the end whether or not rows came back.
    ''' </summary>
    Private Sub AccionFlechaIzquierda()
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the blocking query starts.
        Application.DoEvents()

        Dim dtDatos As New DataSet
        Dim PaginaActual As Integer = 0
        Dim Paginas As Integer = 0
        Dim IncluirCliente As Object = Nothing
        Dim Operador As Object = Nothing
        Dim Estado As Object = Nothing

        ' The data source is detached before Rows.Clear because a bound DataGridView does not
        ' allow its rows to be cleared directly.
        dgvCuentasPorPagar.DataSource = Nothing
        dgvCuentasPorPagar.Rows.Clear()

        dgvCuentasPagadas.DataSource = Nothing
        dgvCuentasPagadas.Rows.Clear()

        dgvCuentasSobrePagadas.DataSource = Nothing
        dgvCuentasSobrePagadas.Rows.Clear()

        dgvCuentasCanceladas.DataSource = Nothing
        dgvCuentasCanceladas.Rows.Clear()

        ' Empty or non-numeric text leaves PaginaActual at 0.
        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, PaginaActual)
        End If
        ' Example: "3" gives page 2. "1" gives 0 and a blank box gives -1, and both are raised to
        ' 1 below.
        PaginaActual -= 1

        If PaginaActual < 1 Then
            PaginaActual = 1
        End If

        IncluirCliente = tbProveedor.Text.Trim

        Select Case tabSeleccionado
            Case 0
                Operador = "-"
                ' Estado is a pre-quoted, comma-separated list of status codes handed to the query
                ' as-is. Operador is the marker that tells this tab apart from the other three.
                Estado = "'PPD'"

                ' "1024" takes the numeric query and "ACME" takes the alphanumeric one. A blank
                ' filter fails IsNumeric, so it also goes to the alphanumeric query.
                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                ' If the Registros table is missing, the grid stays empty and PaginaActual keeps
                ' its computed value.
                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasPorPagar, dtDatos)
                        dgvCuentasPorPagar.AutoResizeColumns()

                        ' The value Paginas holds after the query is what is stored here and then
                        ' shown in tbPaginas.
                        PaginaFPP = PaginaActual
                        PaginasFPP = Paginas
                    Else
                        ' The page box then shows 0, so a later right arrow asks for page 1.
                        PaginaActual = 0 'no se vios las paginas
                    End If
                End If

            Case 1
                Operador = "="
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasPagadas, dtDatos)
                        dgvCuentasPagadas.AutoResizeColumns()

                        PaginaFP = PaginaActual
                        PaginasFP = Paginas
                    Else
                        PaginaActual = 0
                    End If
                End If

            Case 2
                Operador = "+"
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasSobrePagadas, dtDatos)
                        dgvCuentasSobrePagadas.AutoResizeColumns()

                        PaginaFSP = PaginaActual
                        PaginasFSP = Paginas
                    Else
                        PaginaActual = 0
                    End If
                End If

            Case 3
                Operador = "*"
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        ' Unlike the other tabs, this branch does not resize columns or record a
                        ' page. An empty result keeps the computed page number.
                        LlenarGridFacturas(dgvCuentasCanceladas, dtDatos)
                    End If
                End If

        End Select

        ' The integers assigned to Text are converted implicitly to their string form.
        tbPagina.Text = PaginaActual
        tbPaginas.Text = Paginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Steps one page forward on the active tab, using the same four query branches as the left
    ''' arrow. The target page is tbPagina plus one, capped at the page count read from tbPaginas.
    ''' </summary>
    Private Sub AccionFlechaDerecha()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim dtDatos As New DataSet
        Dim PaginaActual As Integer = 0
        Dim Paginas As Integer = 0
        Dim IncluirCliente As Object = Nothing
        Dim Operador As Object = Nothing
        Dim Estado As Object = Nothing

        dgvCuentasPorPagar.DataSource = Nothing
        dgvCuentasPorPagar.Rows.Clear()

        dgvCuentasPagadas.DataSource = Nothing
        dgvCuentasPagadas.Rows.Clear()

        dgvCuentasSobrePagadas.DataSource = Nothing
        dgvCuentasSobrePagadas.Rows.Clear()

        dgvCuentasCanceladas.DataSource = Nothing
        dgvCuentasCanceladas.Rows.Clear()

        If IsNumeric(tbPagina.Text) Then
            Integer.TryParse(tbPagina.Text, PaginaActual)
        End If
        PaginaActual += 1

        ' The left arrow does not read this box. Here it gives both the upper bound and the
        ' starting value of Paginas passed to the query.
        If IsNumeric(tbPaginas.Text) Then
            Integer.TryParse(tbPaginas.Text, Paginas)
        End If
        ' Example: page 4 of 5 becomes 5, and page 5 of 5 becomes 6, which is capped back to 5. If
        ' tbPaginas is blank the cap is 0, so page 0 is requested.
        If PaginaActual > Paginas Then
            PaginaActual = Paginas
        End If

        IncluirCliente = tbProveedor.Text.Trim

        Select Case tabSeleccionado
            Case 0
                Operador = "-"
                Estado = "'PPD'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasPorPagar, dtDatos)
                        dgvCuentasPorPagar.AutoResizeColumns()

                        ' Stored only when rows come back. Otherwise the page box is set to 0
                        ' below.
                        PaginaFPP = PaginaActual
                        PaginasFPP = Paginas
                    Else
                        PaginaActual = 0
                    End If
                End If

            Case 1
                Operador = "="
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasPagadas, dtDatos)
                        dgvCuentasPagadas.AutoResizeColumns()

                        PaginaFP = PaginaActual
                        PaginasFP = Paginas
                    Else
                        PaginaActual = 0
                    End If
                End If

            Case 2
                Operador = "+"
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasSobrePagadas, dtDatos)
                        dgvCuentasSobrePagadas.AutoResizeColumns()

                        PaginaFSP = PaginaActual
                        PaginasFSP = Paginas
                    Else
                        PaginaActual = 0
                    End If
                End If

            Case 3
                Operador = "*"
                Estado = "'PPD','PUE'"

                If IsNumeric(IncluirCliente) Then
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarNumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                Else
                    dtDatos = oMantCXP.ConsultaCuentasPorPagarAlfanumerico(pSRV, pBDD, PaginaActual, lTamañoDePagina, Paginas, IncluirCliente, Operador, Estado)
                End If

                If dtDatos.Tables.Contains("Registros") Then
                    If dtDatos.Tables("Registros").Rows.Count > 0 Then
                        LlenarGridFacturas(dgvCuentasCanceladas, dtDatos)
                    End If
                End If

        End Select

        tbPagina.Text = PaginaActual
        tbPaginas.Text = Paginas
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub AccionTeclaIntro(ByVal Esconder As Boolean)
    End Sub

End Class

Imports System.ComponentModel

''' <summary>
''' Takes the purchase ids, the connection values and two arrays of tax codes through write-only
''' properties, then sends each code to oMantImpuestos.RegrabarImpuestosPorLDP from a
''' BackgroundWorker. Set every property before calling GrabarProcesoRegistro or
''' RegrabarProcesoRegistro, because the work reads these fields only when it runs.
''' </summary>
Public Class frmWImpuestosJALRENOR

#Region "DECLARACION DE VARIABLES"
    Private pBDD As String = Nothing
    Private pSVR As String = Nothing
    Private pIdCompraE As Integer = 0
    Private pIdCompraD As Integer = 0
    ''' <summary>
    ''' pLista is typed Object, but Lista only ever stores an Integer in it, and it is passed on to
    ''' parameters typed Integer.
    ''' </summary>
    Private pLista As Object = Nothing
    Private pArrPorIR As Integer() = Nothing
    Private pArrPorIT As Integer() = Nothing
#End Region

    Public WriteOnly Property BDD As String
        Set(value As String)
            pBDD = value
        End Set
    End Property

    Public WriteOnly Property SVR As String
        Set(value As String)
            pSVR = value
        End Set
    End Property
    Public WriteOnly Property IdCompraE As Integer
        Set(value As Integer)
            pIdCompraE = value
        End Set
    End Property
    Public WriteOnly Property IdCompraD As Integer
        Set(value As Integer)
            pIdCompraD = value
        End Set
    End Property
    Public WriteOnly Property Lista As Integer
        Set(value As Integer)
            pLista = value
        End Set
    End Property
    ''' <summary>
    ''' The Object given here is stored into an Integer array, so it must convert to Integer(). The
    ''' conversion is done at run time when the setter runs.
    ''' </summary>
    Public WriteOnly Property ArrPorIR As Object
        Set(value As Object)
            pArrPorIR = value
        End Set
    End Property
    Public WriteOnly Property ArrPorIT As Object
        Set(value As Object)
            pArrPorIT = value
        End Set
    End Property
    ''' <summary>
    ''' RunWorkerAsync throws InvalidOperationException if this worker is still busy from an earlier
    ''' call.
    ''' </summary>
    Public Sub GrabarProcesoRegistro()
        GrabarSegundoPlano.RunWorkerAsync()
    End Sub

    Private Sub GrabarSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles GrabarSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Hands over the stored fields as they are when the work runs, and puts the returned count
        ' in e.Result.
        e.Result = GrabarImpuestosSP(pBDD, pSVR, pIdCompraE, pIdCompraD, pLista, pArrPorIR, pArrPorIT, worker, e)
    End Sub
    ''' <summary>
    ''' Sends the withheld codes first (type "R") and the transferred codes after them (type "T"),
    ''' one call per list. It shows a message when a call reports "NOK" or returns no rows.
    ''' NumeroFilas is never changed, so the result is 0.
    ''' </summary>
    Private Function GrabarImpuestosSP(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer,
                                           ByVal Lista As Integer, ByVal ArrPorIR As Object, ByVal ArrPorIT As Object, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Long
        Dim NumeroFilas As Long = 0
        Dim lec As OleDb.OleDbDataReader = Nothing

        If Not IsNothing(ArrPorIR) Then
            ' Example: ArrPorIR {0, 7, 3} skips index 0, then sends code 7 for list 2 and code 3
            ' for list 3.
            For I As Integer = 0 To UBound(ArrPorIR)
                Dim CodigoIR As Integer = 0
                If IsNumeric(ArrPorIR(I)) Then
                    If ArrPorIR(I) > 0 Then
                        CodigoIR = ArrPorIR(I)
                        ' lec is reused for every call, so after both loops it holds the reader
                        ' from the last code sent.
                        If lec IsNot Nothing Then lec.Close()
                        lec = oMantImpuestos.RegrabarImpuestosPorLDP(BDD, SVR, IdCompraE, IdCompraD, Lista, I + 1, "R", CodigoIR)

                        If lec.HasRows Then
                            lec.Read()
                            ' The reader's first row carries Resultado, and on failure it also
                            ' carries "Codigo de error", which the message shows.
                            If lec("Resultado") = "NOK" Then
                                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & lec("Codigo de error") & "]",
                                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                                ' Exit For leaves only this loop, so the transferred codes below
                                ' are still sent after a failure here.
                                Exit For
                            End If
                        Else
                            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                                MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        ' Same steps as the withheld loop, using type "T" and the same list numbering; a rate at 0
        ' (IVA at 0 %) is sent too, as 095 lists only the ticked transferred rates.
        If Not IsNothing(ArrPorIT) Then
            For I As Integer = 0 To UBound(ArrPorIT)
                Dim CodigoIT As Integer = 0
                If IsNumeric(ArrPorIT(I)) Then
                    If ArrPorIT(I) >= 0 Then
                        CodigoIT = ArrPorIT(I)
                        If lec IsNot Nothing Then lec.Close()
                        lec = oMantImpuestos.RegrabarImpuestosPorLDP(BDD, SVR, IdCompraE, IdCompraD, Lista, I + 1, "T", CodigoIT)

                        If lec.HasRows Then
                            lec.Read()
                            If lec("Resultado") = "NOK" Then
                                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & lec("Codigo de error") & "]",
                                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                                Exit For
                            End If
                        Else
                            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                                MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                            Exit For
                        End If
                    End If
                End If
            Next
        End If
        ' Checks once more the reader from the last call made in either loop and shows the same
        ' messages. This check runs whatever the loops found.
        If lec Is Nothing Then
        ElseIf lec.HasRows Then
            If lec("Resultado") = "NOK" Then
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & lec("Codigo de error") & "]",
                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
        End If
        If lec IsNot Nothing Then lec.Close()

        Return NumeroFilas
    End Function
    ''' <summary>
    ''' Starts the second worker with the same stored fields. The same busy rule applies as in
    ''' GrabarProcesoRegistro.
    ''' </summary>
    Public Sub RegrabarProcesoRegistro()
        RegrabarSegundoPlano.RunWorkerAsync()
    End Sub
    Private Sub RegrabarSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles RegrabarSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = RegrabarImpuestosSP(pBDD, pSVR, pIdCompraE, pIdCompraD, pLista, pArrPorIR, pArrPorIT, worker, e)
        ' Writes the result to the debug output. It is 0, since RegrabarImpuestosSP never changes
        ' NumeroFilas.
        Debug.Print(e.Result)
    End Sub
    ''' <summary>
    ''' Runs the same two loops as GrabarImpuestosSP but has no final check of the last reader. It
    ''' warns only from inside the loops, and at most once per loop.
    ''' </summary>
    Private Function RegrabarImpuestosSP(ByVal BDD As String, ByVal SVR As String, ByVal IdCompraE As Integer, ByVal IdCompraD As Integer,
                                           ByVal Lista As Integer, ByVal ArrPorIR As Object, ByVal ArrPorIT As Object, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Long
        Dim NumeroFilas As Long = 0
        Dim lec As OleDb.OleDbDataReader = Nothing

        If Not IsNothing(ArrPorIR) Then
            For I As Integer = 0 To UBound(ArrPorIR)
                Dim CodigoIR As Integer = 0
                If IsNumeric(ArrPorIR(I)) Then
                    If ArrPorIR(I) > 0 Then
                        CodigoIR = ArrPorIR(I)
                        ' Each call gets the purchase header and detail ids, the list number I +
                        ' 1, the letter "R" and the code.
                        If lec IsNot Nothing Then lec.Close()
                        lec = oMantImpuestos.RegrabarImpuestosPorLDP(BDD, SVR, IdCompraE, IdCompraD, Lista, I + 1, "R", CodigoIR)

                        If lec.HasRows Then
                            lec.Read()
                            If lec("Resultado") = "NOK" Then
                                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & lec("Codigo de error") & "]",
                                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                                Exit For
                            End If
                        Else
                            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                                MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        If Not IsNothing(ArrPorIT) Then
            For I As Integer = 0 To UBound(ArrPorIT)
                Dim CodigoIT As Integer = 0
                If IsNumeric(ArrPorIT(I)) Then
                    If ArrPorIT(I) >= 0 Then
                        CodigoIT = ArrPorIT(I)
                        ' The letter "T" marks a transferred code. Index 0 of ArrPorIT is list 1,
                        ' as in the withheld array.
                        If lec IsNot Nothing Then lec.Close()
                        lec = oMantImpuestos.RegrabarImpuestosPorLDP(BDD, SVR, IdCompraE, IdCompraD, Lista, I + 1, "T", CodigoIT)

                        If lec.HasRows Then
                            lec.Read()
                            If lec("Resultado") = "NOK" Then
                                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" & lec("Codigo de error") & "]",
                                    MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                                Exit For
                            End If
                        Else
                            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                                MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR AL ACTUALIZAR INFORMACION")
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        If lec IsNot Nothing Then lec.Close()
        ' Always 0, because NumeroFilas is set only where it is declared.
        Return NumeroFilas
    End Function
End Class

Imports System.ComponentModel
Imports EvalAVI = clsAVI7N
Imports clsAVI7N.clsMantImpuestos
Imports clsAVI7N.clsMantListasDePrecios

''' <summary>
''' Holds the values for one product's entry in a price list and writes them to the database on a
''' background thread, either as a save or as a re-save. The caller sets the write-only properties,
''' which only copy into private fields, then calls GrabarProcesoRegistro or RegrabarProcesoRegistro
''' to start the matching BackgroundWorker. The DoWork handler passes every field to the shared
''' clsMantListasDePrecios instance and reads back a one-row reply. A reply other than OK, or no row
''' at all, raises a critical message box, while success is silent.
''' </summary>
Public Class frmWProductosJALRENOR
    ''' <summary>
    ''' Inside this class these fields hide the module-level pBDD and pSVR of the same name, so the
    ''' class uses only the values set through its own BDD and SVR properties.
    ''' </summary>
    Private pBDD As String = Nothing
    Private pSVR As String = Nothing
    Private pIdCompraE As Integer = 0
    Private pIdCompraD As Integer = 0
    ''' <summary>
    ''' Declared without a type, so it is an Object; the Lista setter stores an Integer here, and it
    ''' stays Nothing if never set.
    ''' </summary>
    Private pLista = Nothing
    Private pPDV As Decimal = 0.0
    ''' <summary>
    ''' Also an untyped Object; it holds the currency string from Moneda, or Nothing if never set.
    ''' </summary>
    Private pMON = Nothing
    ''' <summary>
    ''' Defaults to 1 rather than 0, so a caller that never sets TipoCambio sends a rate of 1.
    ''' </summary>
    Private pTDC As Decimal = 1.0
    Private pDCTO As Decimal = 0.0
    ''' <summary>
    ''' Assigning Nothing to a Boolean yields False, so this flag is off unless set.
    ''' </summary>
    Private pHAE As Boolean = Nothing
    ''' <summary>
    ''' pFI and pFF are Object so that a Date or Nothing can be handed on unchanged to the library.
    ''' </summary>
    Private pFI = Nothing
    Private pFF = Nothing
    Private pVEP As Decimal = 0.0
    ''' <summary>
    ''' pCIPP and pCFPP receive CantidadInicialParaPrecio and CantidadFinalParaPrecio and both
    ''' default to 0.
    ''' </summary>
    Private pCIPP As Decimal = 0.0
    Private pCFPP As Decimal = 0.0

    ''' <summary>
    ''' Every property only stores its value. All of them must be set before a worker starts,
    ''' because DoWork reads the fields when it runs on the background thread.
    ''' </summary>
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
    ''' <summary>
    ''' Takes an Integer but stores it in the untyped pLista field, which is later passed to an
    ''' Integer parameter.
    ''' </summary>
    Public WriteOnly Property Lista As Integer
        Set(value As Integer)
            pLista = value
        End Set
    End Property
    Public WriteOnly Property PrecioDeVenta As Decimal
        Set(value As Decimal)
            pPDV = value
        End Set
    End Property
    Public WriteOnly Property Moneda As String
        Set(value As String)
            pMON = value
        End Set
    End Property
    Public WriteOnly Property TipoCambio As Decimal
        Set(value As Decimal)
            pTDC = value
        End Set
    End Property
    Public WriteOnly Property Descuento As Decimal
        Set(value As Decimal)
            pDCTO = value
        End Set
    End Property
    Public WriteOnly Property HastaAgotarExistencias As Boolean
        Set(value As Boolean)
            pHAE = value
        End Set
    End Property
    ''' <summary>
    ''' Typed Object, so the caller may pass a Date or Nothing; the value reaches the library
    ''' without conversion.
    ''' </summary>
    Public WriteOnly Property FechaInicio As Object
        Set(value As Object)
            pFI = value
        End Set
    End Property
    Public WriteOnly Property FechaFin As Object
        Set(value As Object)
            pFF = value
        End Set
    End Property
    Public WriteOnly Property ValorEnPuntos As Decimal
        Set(value As Decimal)
            pVEP = value
        End Set
    End Property
    Public WriteOnly Property CantidadInicialParaPrecio As Decimal
        Set(value As Decimal)
            pCIPP = value
        End Set
    End Property
    Public WriteOnly Property CantidadFinalParaPrecio As Decimal
        Set(value As Decimal)
            pCFPP = value
        End Set
    End Property

    ''' <summary>
    ''' Calling this while the worker is still busy makes RunWorkerAsync throw
    ''' InvalidOperationException.
    ''' </summary>
    Public Sub GrabarProcesoRegistro()
        GrabarSegundoPlano.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Gets the worker from sender and passes the current value of every field, the worker and the
    ''' event args to GrabarProductoSP, storing the returned value as the worker result.
    ''' </summary>
    Private Sub GrabarSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles GrabarSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = GrabarProductoSP(pBDD,
                                    pSVR,
                                    pIdCompraE,
                                    pIdCompraD,
                                    pLista,
                                    pPDV,
                                    pMON,
                                    pTDC,
                                    pDCTO,
                                    pHAE,
                                    pFI,
                                    pFF,
                                    pVEP,
                                    pCIPP,
                                    pCFPP,
                                    worker,
                                    e)
    End Sub
    ''' <summary>
    ''' Forwards all value arguments, in the same order, to GrabarPrecioEnLDP and interprets the
    ''' first row of the reader it returns.
    ''' </summary>
    Private Function GrabarProductoSP(ByVal BDD As String,
                                      ByVal SVR As String,
                                      ByVal IdCompraE As Integer,
                                      ByVal IdCompraD As Integer,
                                      ByVal Lista As Integer,
                                      ByVal PrecioDeVenta As Decimal,
                                      ByVal Moneda As Object,
                                      ByVal TipoCambio As Decimal,
                                      ByVal Descuento As Decimal,
                                      ByVal HastaAgotarExistencias As Boolean,
                                      ByVal FechaDesde As Object,
                                      ByVal FechaHasta As Object,
                                      ByVal ValorEnPuntos As Decimal,
                                      ByVal CantidadInicialDeProductoParaPrecio As Decimal,
                                      ByVal CantidadFinalDeProductoParaPrecio As Decimal,
                                      ByVal worker As BackgroundWorker,
                                      ByVal e As DoWorkEventArgs) As Long
        Dim pCdr As OleDb.OleDbDataReader = Nothing

        ' The reply is an OleDbDataReader whose row is read through the Resultado and Codigo de
        ' error columns.
        pCdr = oMantListasDePrecios.GrabarPrecioEnLDP(BDD,
                                                      SVR,
                                                      IdCompraE,
                                                      IdCompraD,
                                                      Lista,
                                                      PrecioDeVenta,
                                                      Moneda,
                                                      TipoCambio,
                                                      Descuento,
                                                      HastaAgotarExistencias,
                                                      FechaDesde,
                                                      FechaHasta,
                                                      ValorEnPuntos,
                                                      CantidadInicialDeProductoParaPrecio,
                                                      CantidadFinalDeProductoParaPrecio)
        ' Only the first row is read. For example, a row with Resultado OK shows nothing;
        ' Resultado ERR with Codigo de error 17 shows a message ending in CodError[17]; a reply
        ' with no rows shows the No se obtuvo respuesta message.
        If pCdr.HasRows Then
            pCdr.Read()
            ' Item returns Object, so this comparison is late-bound; the empty branch means that
            ' success needs no further action.
            If pCdr.Item("Resultado") = "OK" Then

            Else
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[" &
                       pCdr.Item("Codigo de error") &
                       "]",
                       MsgBoxStyle.Critical,
                       "ERROR AL ACTUALIZAR INFORMACION")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                   MsgBoxStyle.Critical,
                   "ERROR AL ACTUALIZAR INFORMACION")
        End If

        ' Every path returns 0, so the worker result is the same whether the save succeeded or
        ' not; failures surface only through the message boxes.
        pCdr.Close()
        Return 0
    End Function

    ''' <summary>
    ''' Starts the re-save worker; as with the save, calling this while that worker is busy throws
    ''' InvalidOperationException.
    ''' </summary>
    Public Sub RegrabarProcesoRegistro()
        RegrabarSegundoPlano.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Works like the save handler but calls RegrabarProductoSP, then prints the result, which is
    ''' 0, to the debug output.
    ''' </summary>
    Private Sub RegrabarSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles RegrabarSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        e.Result = RegrabarProductoSP(pBDD,
                                      pSVR,
                                      pIdCompraE,
                                      pIdCompraD,
                                      pLista,
                                      pPDV,
                                      pMON,
                                      pTDC,
                                      pDCTO,
                                      pHAE,
                                      pFI,
                                      pFF,
                                      pVEP,
                                      pCIPP,
                                      pCFPP,
                                      worker,
                                      e)
        Debug.Print(e.Result)
    End Sub
    ''' <summary>
    ''' Same steps as GrabarProductoSP, except that it calls RegrabarPrecioEnLDP instead of
    ''' GrabarPrecioEnLDP; the reply is read in the same way.
    ''' </summary>
    Private Function RegrabarProductoSP(ByVal BDD As String,
                                        ByVal SVR As String,
                                        ByVal IdCompraE As Integer,
                                        ByVal IdCompraD As Integer,
                                        ByVal Lista As Integer,
                                        ByVal PrecioDeVenta As Decimal,
                                        ByVal Moneda As Object,
                                        ByVal TipoCambio As Decimal,
                                        ByVal Descuento As Decimal,
                                        ByVal HastaAgotarExistencias As Boolean,
                                        ByVal FechaDesde As Object,
                                        ByVal FechaHasta As Object,
                                        ByVal ValorEnPuntos As Decimal,
                                        ByVal CantidadInicialDeProductoParaPrecio As Decimal,
                                        ByVal CantidadFinalDeProductoParaPrecio As Decimal,
                                        ByVal worker As BackgroundWorker,
                                        ByVal e As DoWorkEventArgs) As Long
        Dim pCdr As OleDb.OleDbDataReader = Nothing

        pCdr = oMantListasDePrecios.RegrabarPrecioEnLDP(BDD,
                                                        SVR,
                                                        IdCompraE,
                                                        IdCompraD,
                                                        Lista,
                                                        PrecioDeVenta,
                                                        Moneda,
                                                        TipoCambio,
                                                        Descuento,
                                                        HastaAgotarExistencias,
                                                        FechaDesde,
                                                        FechaHasta,
                                                        ValorEnPuntos,
                                                        CantidadInicialDeProductoParaPrecio,
                                                        CantidadFinalDeProductoParaPrecio)
        If pCdr.HasRows Then
            pCdr.Read()
            ' Unlike the save path, the failure message here does not include the Codigo de error
            ' column.
            If pCdr.Item("Resultado") = "OK" Then

            Else
                MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios CodError[]",
                       MsgBoxStyle.Critical,
                       "ERROR AL ACTUALIZAR INFORMACION")
            End If
        Else
            MsgBox("Ha ocurrido un error al actualizar los datos del producto para esa lista de precios. [No se obtuvo respuesta]",
                   MsgBoxStyle.Critical,
                   "ERROR AL ACTUALIZAR INFORMACION")
        End If

        pCdr.Close()
        Return 0
    End Function

    Private Sub RegrabarSegundoPlano_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles RegrabarSegundoPlano.RunWorkerCompleted
    End Sub

End Class

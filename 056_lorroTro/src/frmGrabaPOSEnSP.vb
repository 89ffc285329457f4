Imports System.ComponentModel

Public Class frmGrabaPOSEnSP
    ''' <summary>
    ''' The write-only properties below are the only way to set these fields. DoWork reads them on
    ''' the worker thread, so every one must be set before the save starts and left unchanged until
    ''' it completes.
    ''' </summary>
    Private pBaseDeDatos As String = Nothing
    Public WriteOnly Property BaseDeDatos() As String
        Set(ByVal value As String)
            pBaseDeDatos = value
        End Set
    End Property

    Private pServidor As String = Nothing
    Public WriteOnly Property Servidor() As String
        Set(ByVal value As String)
            pServidor = value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 unless the caller sets IdPOSE. It is passed unchanged to RegrabarPOSDetalle to
    ''' identify the record the line belongs to.
    ''' </summary>
    Private pIdPOSE As Integer = 0
    Public WriteOnly Property IdPOSE() As Integer
        Set(ByVal value As Integer)
            pIdPOSE = value
        End Set
    End Property

    ''' <summary>
    ''' Sent to RegrabarPOSDetalle as the line's identifier, and reassigned from the worker result
    ''' when the save completes.
    ''' </summary>
    Private pIdPOSD As Integer = 0
    Public WriteOnly Property IdPOSD() As Integer
        Set(ByVal value As Integer)
            pIdPOSD = value
        End Set
    End Property

    Private pCodigo As String = Nothing
    Public WriteOnly Property Codigo() As String
        Set(ByVal value As String)
            pCodigo = value
        End Set
    End Property

    Private pDescripcion As String = Nothing
    Public WriteOnly Property Descripcion() As String
        Set(ByVal value As String)
            pDescripcion = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so an unset quantity or price is saved as zero.
    ''' </summary>
    Private pCantidad As Decimal = Nothing
    Public WriteOnly Property Cantidad() As Decimal
        Set(ByVal value As Decimal)
            pCantidad = value
        End Set
    End Property

    Private pMoneda As String = Nothing
    Public WriteOnly Property Moneda() As String
        Set(ByVal value As String)
            pMoneda = value
        End Set
    End Property

    Private pTipoCambio As String = Nothing
    Public WriteOnly Property TipoCambio() As Decimal
        Set(ByVal value As Decimal)
            pTipoCambio = value
        End Set
    End Property

    Private pPrecioPorUnidad As Decimal = Nothing
    Public WriteOnly Property PrecioPorUnidad() As Decimal
        Set(ByVal value As Decimal)
            pPrecioPorUnidad = value
        End Set
    End Property

    Private pPrecioPorUnidadMN As Decimal = Nothing
    Public WriteOnly Property PrecioPorUnidadMN() As Decimal
        Set(ByVal value As Decimal)
            pPrecioPorUnidadMN = value
        End Set
    End Property

    Private pPrecioFinal As Decimal = Nothing
    Public WriteOnly Property PrecioFinal() As Decimal
        Set(ByVal value As Decimal)
            pPrecioFinal = value
        End Set
    End Property

    Private pPrecioFinalMN As Decimal = Nothing
    Public WriteOnly Property PrecioFinalMN() As Decimal
        Set(ByVal value As Decimal)
            pPrecioFinalMN = value
        End Set
    End Property

    Private pUsuario As String = Nothing
    Public WriteOnly Property Usuario() As String
        Set(ByVal value As String)
            pUsuario = value
        End Set
    End Property

    ''' <summary>
    ''' Call this only after setting the properties. RunWorkerAsync throws InvalidOperationException
    ''' if the worker is still busy with an earlier save, so two calls in a row on the same form
    ''' fail.
    ''' </summary>
    Public Sub IniciarProcesoProductoOServicio()
        ProductoOServicioSegundoPlano.RunWorkerAsync()
    End Sub

    Private Sub ProductoOServicioSegundoPlano_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ProductoOServicioSegundoPlano.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Runs on a thread-pool thread. Whatever RegistrarProductoOServicioSP returns travels
        ' through e.Result to RunWorkerCompleted, and any exception it throws arrives there as
        ' e.Error.
        e.Result = RegistrarProductoOServicioSP(pBaseDeDatos, pServidor, pIdPOSE, pIdPOSD, pCodigo, pDescripcion, pCantidad, pMoneda, pTipoCambio, pPrecioPorUnidad, pPrecioPorUnidadMN, pPrecioFinal, pPrecioFinalMN, pUsuario, worker, e)
    End Sub
    ''' <summary>
    ''' Raised on the thread that started the worker, after DoWork ends, whether it succeeded or
    ''' threw.
    ''' </summary>
    Private Sub ProductoOServicioSegundoPlano_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ProductoOServicioSegundoPlano.RunWorkerCompleted
        If Not e.Cancelled Then
            If Not (e.Error Is Nothing) Then
                ' An exception from the database call is reported here, and pIdPOSD keeps its
                ' earlier value.
                MsgBox(e.Error.Message, MsgBoxStyle.Critical)
            Else
                ' e.Result is the IdPOSD the worker was given (for example 25 in gives 25 back),
                ' converted from Long to Integer.
                pIdPOSD = e.Result
            End If
        End If
    End Sub

    '#################################################################################################################################
    '#####                               INICIAN CAPTURA Y FUNCIONES DEL DETALLE DE LA POS                       #####################
    '#################################################################################################################################
    Private Function RegistrarProductoOServicioSP(BaseDeDatos As String, Servidor As String, IdPOSE As Integer, IdPOSD As Integer, cCodigo As String, cDescripcion As Object, cCantidad As Decimal, cMoneda As String, cTipoCambio As Decimal, cPrecioPorUnidad As Decimal, cPrecioPorUnidadMN As Decimal, cPrecioFinal As Decimal, cPrecioFinalMN As Decimal, cUsuario As String, ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs) As Long
        Dim dr As System.Data.OleDb.OleDbDataReader = Nothing
        dr = oMantPOS.RegrabarPOSDetalle(BaseDeDatos, Servidor, IdPOSE, IdPOSD, cCodigo, cDescripcion, cCantidad, cMoneda, cTipoCambio, cPrecioPorUnidad, cPrecioPorUnidadMN, cPrecioFinal, cPrecioFinalMN, cUsuario)
        ' If the reader returns no rows, nothing is checked or shown, and the save counts as
        ' successful.
        If dr.HasRows Then
            dr.Read()
            ' Only the first row's Resultado column is read. Any value other than "OK" shows this
            ' message from the worker thread but raises no exception, so RunWorkerCompleted still
            ' takes its success branch.
            If dr.Item("Resultado") <> "OK" Then
                MsgBox("Ha ocurrido un error al actualizar la informacion del POS. Notifique al encargado de sistemas.", MsgBoxStyle.Critical, "ERROR AL REGISTRAR POS")
            End If
        End If
        dr.Close()
        ' Returns the identifier passed in, not a value read from the reader, whatever Resultado
        ' held.
        Return IdPOSD
    End Function


End Class

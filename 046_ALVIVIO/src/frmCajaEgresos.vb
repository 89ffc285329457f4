Imports System.ComponentModel

''' <summary>
''' Hosts the expense register control and decides whether its window may close, using the same
''' rules as the sales register window. Tag holds the sub-register number: 0 is the primary and
''' values above 0 are virtual. The close check counts the open virtual frmCajaEgresos windows.
''' Closing lowers the shared counter gInstanciaDeCaja; disposing lowers it only if closing did not.
''' </summary>
Public Class frmCajaEgresos

#Region "Variables, constantes y objetos"
    ''' <summary>
    ''' Starts as Date.MinValue; this form only stores it for callers.
    ''' </summary>
    Private pFechaDeOperacion As Date = Nothing
    ''' <summary>
    ''' Used in the closing messages and to unmark the primary register.
    ''' </summary>
    Private pNumeroDeCaja As Integer = 0
    Private pInstanciaLiberada As Boolean = False
#End Region

#Region "Propiedades y metodos"
    Public Property FechaDeOperacion() As Date
        Get
            Return pFechaDeOperacion
        End Get
        Set(ByVal value As Date)
            pFechaDeOperacion = value
        End Set
    End Property
    Public Property NumeroDeCaja() As Integer
        Get
            Return pNumeroDeCaja
        End Get
        Set(ByVal value As Integer)
            pNumeroDeCaja = value
        End Set
    End Property

    ''' <summary>
    ''' Lowers the shared instance counter when this window is disposed, unless closing already did.
    ''' </summary>
    Private Sub frmCajaA_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not pInstanciaLiberada Then gInstanciaDeCaja -= 1
    End Sub

    Private Sub frmCaja_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        'variables locales
        Dim iCaja As Integer = 0
        Dim iCantidadDeCajasVirtualesAbiertas As Integer = 0
        Dim iSubCaja As Integer = 0

        iCaja = Integer.Parse(CStr(Me.NumeroDeCaja))					' obtiene el numero de caja
        ' Tag must hold an integer string; the parse is outside the Try, so an empty or
        ' non-numeric Tag throws from Closing.
        iSubCaja = Integer.Parse(CStr([Tag]))  						        ' obtiene el numero de subcaja

        Try
            ' Counts open frmCajaEgresos windows named "frmCajaEgresos" whose Tag is above 0,
            ' including this one when it is virtual.
            For Each frmCajaL As frmCajaEgresos In My.Application.OpenForms.OfType(Of frmCajaEgresos)()
                ' determina cuantas cajas virtuales estan abiertas
                If frmCajaL.Name = "frmCajaEgresos" AndAlso Integer.Parse(CStr(frmCajaL.Tag)) > 0 Then
                    iCantidadDeCajasVirtualesAbiertas += 1
                End If
            Next frmCajaL
        Catch ex2 As Exception
            ' A Tag that fails to parse makes this window act as a primary with no virtuals, so
            ' the close goes ahead.
            iCantidadDeCajasVirtualesAbiertas = 0
            iSubCaja = 0
        End Try

        ' Esta formado la forma principal ?
        If iSubCaja = 0 Then
            ' Si, entonces tiene virtuales abiertas ?
            If iCantidadDeCajasVirtualesAbiertas > 0 Then
                ' no se puede cerrar la principal, hay alloras virtuales abiertas
                MsgBox("Tiene " & CStr(iCantidadDeCajasVirtualesAbiertas) & " caja(s) virtuales abiertas. " & _
                        "Cierre las cajas virtuales antes de cerrar la caja principal.", vbCritical, "CAJAS VIRTUALES ABIERTAS")

                ' The primary stays open while the count is above 0.
                e.Cancel = True
            Else
                ' cerrar la caja fisica 
                CerrarCaja(iSubCaja)
                ' como se va a cerrar la principal, ya no se tiene caja
                gCajaAbierta = False
            End If

        Else
            ' es una forma virtual abierta..
            ' revisa numeros: si el numero de subcaja que se va a cerrar es menor
            ' a las virtuales que hay en el sistema, no se puede cerrar
            ' porque hay virtuales abiertas con numeros mas grandes que la que se va a cerrar
            If iSubCaja < iCantidadDeCajasVirtualesAbiertas Then
                ' no se puede cerrar la que se quiere cerrar.. hay virtuales abiertas encima de ella
                MsgBox("Tiene " & CStr(iCantidadDeCajasVirtualesAbiertas) & " caja(s) virtuales abiertas. " & _
                        "Cierre la caja virtual [" & CStr(iCaja) & "." & CStr(iSubCaja + 1) & "] antes de " & _
                        "cerrar la caja [" & CStr(iCaja) & "." & CStr(iSubCaja) & "].", vbCritical, "CAJAS VIRTUALES ABIERTAS")
                ' Example: with three counted virtuals, closing sub-register 2 gives 2 < 3, so it
                ' is cancelled and the message asks to close 3 first; sub-register 3 gives 3 < 3
                ' false and closes.
                e.Cancel = True
            Else
                ' cerrar la caja  
                gInstanciaDeCaja -= 1
                pInstanciaLiberada = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the primary (SubCaja 0) is unmarked; the counter is lowered in every case.
    ''' </summary>
    Private Sub CerrarCaja(ByVal SubCaja As Integer)
        If SubCaja = 0 Then
            ' desmarcar la caja
            DesmarcarLaCaja(pNumeroDeCaja)
        End If
        ' Disminuye el numero de cajas instanciadas
        gInstanciaDeCaja -= 1
        pInstanciaLiberada = True
    End Sub

    Private Sub DesmarcarLaCaja(ByVal Caja As Integer)
    End Sub

    ''' <summary>
    ''' Raised by the hosted control; restores the window to its normal size.
    ''' </summary>
    Private Sub UcCajaEgresos1_TamañoMediano() Handles UcCajaEgresos1.TamañoMediano
        Me.WindowState = FormWindowState.Normal
    End Sub
#End Region

End Class

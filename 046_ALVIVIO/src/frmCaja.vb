Imports System.ComponentModel

''' <summary>
''' Hosts the sales register control and decides whether its window may close. Each window's Tag
''' holds a sub-register number: 0 is the primary register and values above 0 are virtual registers.
''' On Closing it counts the open virtual windows and cancels the close if a virtual would outlive
''' the primary or a higher-numbered virtual would stay open. Closing lowers the shared counter
''' gInstanciaDeCaja; disposing lowers it only if closing did not.
''' </summary>
Public Class frmCaja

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
        ' Tag must hold an integer string; this parse is outside the Try, so a missing or
        ' non-numeric Tag throws out of the handler.
        iSubCaja = Integer.Parse(CStr([Tag]))  						        ' obtiene el numero de subcaja

        Try
            ' Counts open frmCaja windows named "frmCaja" whose Tag is above 0, including this one
            ' when it is virtual.
            For Each frmCajaL As frmCaja In My.Application.OpenForms.OfType(Of frmCaja)()
                ' determina cuantas cajas virtuales estan abiertas
                If frmCajaL.Name = "frmCaja" AndAlso Integer.Parse(CStr(frmCajaL.Tag)) > 0 Then
                    iCantidadDeCajasVirtualesAbiertas += 1
                End If
            Next frmCajaL
        Catch ex2 As Exception
            ' If any Tag fails to parse, this window is treated as a primary with no virtuals
            ' open, so it closes.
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
                ' Example: virtuals 1, 2 and 3 are open and 2 is closing, so the count is 3 and 2
                ' < 3 cancels it, naming virtual 3; closing 3 gives 3 < 3 false, so it closes.
                e.Cancel = True
            Else
                ' cerrar la caja  
                gInstanciaDeCaja -= 1
                pInstanciaLiberada = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' For the primary (SubCaja 0) it first unmarks the register; the counter is lowered in every
    ''' case.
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
    Private Sub UcCaja1_TamañoMediano() Handles UcCaja1.TamañoMediano
        Me.WindowState = FormWindowState.Normal
    End Sub
#End Region

End Class

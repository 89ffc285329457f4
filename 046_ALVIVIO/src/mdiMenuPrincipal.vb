Option Explicit On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the form's non-visual components. Disposing an IContainer disposes every component
    ''' that was added to it, so anything registered here is released when the container is
    ''' disposed. Because the field is Private, only the parts of this partial class can reach it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ComOrdenesDeCompra As ToolStripMenuItem
    Friend WithEvents VenNDCCambiarProductosDeUnaVenta As ToolStripMenuItem
    Friend WithEvents TerCliCambiarProductosDeUnaVenta As ToolStripMenuItem
    Friend WithEvents AyuHistorialDeActualizaciones As ToolStripMenuItem

    ''' <summary>
    ''' Date is a value type, so this field can never be Nothing. Until it is assigned, it holds
    ''' Date.MinValue, which is midnight on 1 January of year 1. A Date also carries a time of day,
    ''' so comparing it with another Date includes the time. Code that means calendar days should
    ''' compare the .Date parts. For example, 10:30 and 09:00 on the same day are not equal, but
    ''' their .Date parts are.
    ''' </summary>
    Private FechaDeOperacion As Date
    ''' <summary>
    ''' The field starts as False when the form is created. It is Private, so only this partial
    ''' class can set or clear it. Any code that sets it True must reset it on every exit path,
    ''' including exceptions. Otherwise the flag stays True for the rest of the form's life.
    ''' </summary>
    Private Autentificando As Boolean
    ''' <summary>
    ''' The counter starts at 0 and is Private to this partial class. Under Visual Basic's default
    ''' integer overflow checking, incrementing it past 2,147,483,647 throws OverflowException
    ''' instead of wrapping around to a negative value. Decrementing it below 0 is not prevented by
    ''' the type. If the value is used as a count, every decrement must be paired with an earlier
    ''' increment.
    ''' </summary>
    Private m_ChildFormNumber As Integer

End Class

''' <summary>
''' Window hosting the employees control, docked to fill its client area.
''' </summary>
Public Class frmEmpleados

End Class

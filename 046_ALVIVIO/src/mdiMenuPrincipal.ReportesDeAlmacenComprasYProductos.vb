' Connects the main window's warehouse, purchasing and product report and statistics menu items to
' their Click handlers through Handles clauses, grouped by region as the menu is. Each handler
' takes the standard sender and EventArgs pair and holds no statements, so choosing one of these
' items runs no code of its own and touches no shared state.
Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form


#Region "Almacén"

    Private Sub AlmRepVentas_Click(sender As Object, e As EventArgs) Handles AlmRepVentas.Click
    End Sub 'AlmRepVentas_Click

    Private Sub AlmEstCompras_Click(sender As Object, e As EventArgs) Handles AlmEstCompras.Click
    End Sub 'AlmEstCompras_Click

    Private Sub AlmEstVentas_Click(sender As Object, e As EventArgs) Handles AlmEstVentas.Click
    End Sub 'AlmEstVentas_Click


#End Region

#Region "Compras"





    Private Sub ComReportes_Click(sender As Object, e As EventArgs) Handles ComReportes.Click
    End Sub 'ComReportes_Click


    Private Sub ComEstadisticas_Click(sender As Object, e As EventArgs) Handles ComEstadisticas.Click
    End Sub 'ComEstadisticas_Click


#End Region

#Region "Productos"





    ''' <summary>
    ''' These handlers bind through their Handles clauses, so renaming a menu item means renaming it
    ''' in the clause too, or the build fails.
    ''' </summary>
    Private Sub ProRepDesplazamiento_Click(sender As Object, e As EventArgs) Handles ProRepDesplazamiento.Click
    End Sub 'ProRepDesplazamiento_Click

    Private Sub ProRepKardex_Click(sender As Object, e As EventArgs) Handles ProRepKardex.Click
    End Sub 'ProRepKardex_Click

    Private Sub ProInvResultado_Click(sender As Object, e As EventArgs) Handles ProInvResultado.Click
    End Sub 'ProInvResultado_Click

    ''' <summary>
    ''' Has no Handles clause, so no menu click reaches it through this file.
    ''' </summary>
    Private Sub ProInvExistencias_Click(sender As Object, e As EventArgs)
    End Sub 'ProInvExistencias_Click

    Private Sub ProEstadisticas_Click(sender As Object, e As EventArgs) Handles ProEstadisticas.Click
    End Sub 'ProEstadisticas_Click

#End Region

End Class 'mdiMenuPrincipal

Imports System.Drawing.Printing
''' <summary>
''' Lists the printers installed on this computer and hands back the one chosen. ucCajas opens it
''' from the printer cells of dgvImpresoras and reads Impresora after ShowDialog: it stays Nothing
''' when the form is closed without choosing, so the cell keeps its value.
''' </summary>
Public Class frmBuscarImpresora

    Private pImpresora As String = Nothing

    Public ReadOnly Property Impresora As String
        Get
            Return pImpresora
        End Get
    End Property

    Private Sub frmBuscarImpresora_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbImpresoras.Items.Clear()
        For Each Nombre As String In PrinterSettings.InstalledPrinters
            lbImpresoras.Items.Add(Nombre)
        Next
        btnAceptar.Enabled = False
    End Sub

    Private Sub lbImpresoras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbImpresoras.SelectedIndexChanged
        btnAceptar.Enabled = lbImpresoras.SelectedIndex >= 0
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        SeleccionarImpresora()
    End Sub

    Private Sub lbImpresoras_DoubleClick(sender As Object, e As EventArgs) Handles lbImpresoras.DoubleClick
        SeleccionarImpresora()
    End Sub

    Private Sub SeleccionarImpresora()
        If lbImpresoras.SelectedIndex < 0 Then Exit Sub
        pImpresora = lbImpresoras.SelectedItem.ToString
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class

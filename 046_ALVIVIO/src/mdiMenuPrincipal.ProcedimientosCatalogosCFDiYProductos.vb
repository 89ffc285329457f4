Imports clsAVI7N
Imports clsProcGenerales
Imports clsConfiguraEntorno

Imports System
Imports System.Data
Imports System.Array
Imports System.Math
Imports System.IO
Imports System.IO.Path
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Threading

Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class mdiMenuPrincipal
    Inherits System.Windows.Forms.Form

#Region "Procedimientos para el manejo de los catalogos"
#End Region
#Region "Procedimientos para el manejo de CFDi"
#End Region
#Region "Procedimientos para el manejo de productos y servicios"
#End Region

End Class

' Stand-in for Microsoft.Office.Interop.Excel: there is no COM and no Excel on this machine. It
' declares only the members the program calls (004 ucProducto's and 057 ucCompra's layout imports)
' and hands the reading of the workbook on to ClosedXML. Application carries
' ProgId("Excel.Application") so that CreateObject finds it as well.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application"), ComVisible(True)>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
            Workbooks.CerrarTodos()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly Abiertos As New List(Of Workbook)

        Public Function Open(Filename As String) As Workbook
            Dim Libro As New Workbook(New XLWorkbook(Filename))
            Abiertos.Add(Libro)
            Return Libro
        End Function

        Friend Sub CerrarTodos()
            For Each Libro In Abiertos
                Libro.Close()
            Next
            Abiertos.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private Libro As XLWorkbook

        Friend Sub New(Libro As XLWorkbook)
            Me.Libro = Libro
            Worksheets = New Sheets(Libro)
        End Sub

        Public ReadOnly Property Worksheets As Sheets

        Public Sub Close()
            If Libro IsNot Nothing Then Libro.Dispose()
            Libro = Nothing
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Libro As XLWorkbook

        Friend Sub New(Libro As XLWorkbook)
            Me.Libro = Libro
        End Sub

        ''' <summary>A sheet by its name; a missing one throws, as Excel's does.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return New Worksheet(Libro.Worksheet(CStr(Index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly Hoja As IXLWorksheet

        Friend Sub New(Hoja As IXLWorksheet)
            Me.Hoja = Hoja
        End Sub

        Public ReadOnly Property Cells(Row As Integer, Column As Integer) As Range
            Get
                Return New Range(Hoja.Cell(Row, Column))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly Celda As IXLCell

        Friend Sub New(Celda As IXLCell)
            Me.Celda = Celda
        End Sub

        ''' <summary>The cell's value: Nothing when empty, else its number, date, flag or text.</summary>
        Public ReadOnly Property Value As Object
            Get
                If Celda.IsEmpty() Then Return Nothing
                Dim v As XLCellValue = Celda.Value
                If v.IsNumber Then Return v.GetNumber()
                If v.IsDateTime Then Return v.GetDateTime()
                If v.IsBoolean Then Return v.GetBoolean()
                Return v.ToString()
            End Get
        End Property
    End Class
End Namespace

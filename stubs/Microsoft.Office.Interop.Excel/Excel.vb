' Stand-in for Excel, driven through Microsoft.Office.Interop.Excel: only what etekaf calls. There is
' no Excel and no COM here; the sheet keeps its cells in memory and, as its only display, writes each
' value stored into a cell to standard output as "row<TAB>column<TAB>value".
Imports System.Collections.Generic

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property ActiveSheet As Object = New Worksheet
    End Class

    Public Class Worksheet
        Friend ReadOnly CellsByPosition As New Dictionary(Of String, Range)

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property
    End Class

    ''' <summary>A cell (row and column from 1) or, with row and column 0, the whole sheet.</summary>
    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Private ReadOnly _row, _column As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            _sheet = sheet
            _row = row
            _column = column
        End Sub

        Public Property Value As Object
        Public ReadOnly Property Font As New Font

        ''' <summary>Gets the cell at row and column; setting it stores the value in that cell.</summary>
        Default Public Property Item(ByVal row As Object, ByVal column As Object) As Object
            Get
                Dim key As String = row & "," & column
                If Not _sheet.CellsByPosition.ContainsKey(key) Then _sheet.CellsByPosition(key) = New Range(_sheet, CInt(row), CInt(column))
                Return _sheet.CellsByPosition(key)
            End Get
            Set(ByVal value As Object)
                Dim cell As Range = CType(Item(row, column), Range)
                cell.Value = value
                Console.WriteLine(cell._row & vbTab & cell._column & vbTab & Convert.ToString(value))
            End Set
        End Property

        ''' <summary>Fits the columns to their contents; nothing is displayed here, so there is nothing to fit.</summary>
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class Font
        Public Property Bold As Boolean
    End Class

End Namespace

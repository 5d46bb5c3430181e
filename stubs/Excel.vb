' Stand-in for Microsoft Excel, a host program that can't be had here. CreateObject("Excel.Application")
' makes it. It has only the members that cmdStart_Click calls and keeps what is written; made
' visible, it prints its sheets to standard output, a line a row, cells separated by tabs, a
' hyperlink as its text and its address.
Imports System.Runtime.InteropServices

<ProgId("Excel.Application")>
Public Class ExcelApplication
    Inherits OfficeApplication

    Public ReadOnly Workbooks As New OfficeCollection(Of ExcelWorkbook)

    Protected Overrides Sub Print()
        For Each Book As ExcelWorkbook In Workbooks.Added
            Book.Sheet.Print()
        Next
    End Sub

End Class

Public Class ExcelWorkbook

    ' A new workbook of this stand-in holds one sheet.
    Friend ReadOnly Sheet As New ExcelWorksheet

    Public Function Worksheets(ByVal Index As Integer) As ExcelWorksheet
        If Index <> 1 Then Throw New ArgumentOutOfRangeException("Index")
        Return Sheet
    End Function

End Class

Public Class ExcelWorksheet

    ' The texts of the cells, by row and then by column.
    Friend ReadOnly Texts As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))

    ' As many rows as a current Excel sheet has.
    Public ReadOnly Rows As New ExcelRows
    Public ReadOnly Hyperlinks As New ExcelHyperlinks

    Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As ExcelRange
        Return New ExcelRange(Me, Row, Column)
    End Function

    Friend Sub Print()
        For Each Row As SortedDictionary(Of Integer, String) In Texts.Values
            Dim Line As String = ""
            Dim LastColumn As Integer = 1
            For Each Cell As KeyValuePair(Of Integer, String) In Row
                Line = Line & StrDup(Cell.Key - LastColumn, vbTab) & Cell.Value
                LastColumn = Cell.Key
            Next
            Console.WriteLine(Line)
        Next
    End Sub

End Class

Public Class ExcelRows

    Public ReadOnly Property Count As Integer
        Get
            Return 1048576
        End Get
    End Property

End Class

Public Class ExcelRange

    Private ReadOnly Sheet As ExcelWorksheet
    Private ReadOnly Row As Integer
    Private ReadOnly Column As Integer

    Friend Sub New(ByVal Sheet As ExcelWorksheet, ByVal Row As Integer, ByVal Column As Integer)
        Me.Sheet = Sheet
        Me.Row = Row
        Me.Column = Column
    End Sub

    Public Property Value As Object
        Get
            If Sheet.Texts.ContainsKey(Row) AndAlso Sheet.Texts(Row).ContainsKey(Column) Then Return Sheet.Texts(Row)(Column)
            Return Nothing
        End Get
        Set(value As Object)
            If Not Sheet.Texts.ContainsKey(Row) Then Sheet.Texts(Row) = New SortedDictionary(Of Integer, String)
            Sheet.Texts(Row)(Column) = CStr(value)
        End Set
    End Property

End Class

Public Class ExcelHyperlinks

    ' The anchor cell shows the text, and its address beside it in angle brackets.
    Public Sub Add(ByVal Anchor As ExcelRange, ByVal Address As String, ByVal SubAddress As String, ByVal ScreenTip As String, ByVal TextToDisplay As String)
        Anchor.Value = TextToDisplay & " <" & Address & ">"
    End Sub

End Class

' Part of the stand-ins for Microsoft Excel and Word (Excel.vb, Word.vb): their Workbooks and
' Documents, which keep what Add made, in order.
Public Class OfficeCollection(Of T As New)

    Friend ReadOnly Added As New List(Of T)

    Public Function Add() As T
        Added.Add(New T)
        Return Added(Added.Count - 1)
    End Function

End Class

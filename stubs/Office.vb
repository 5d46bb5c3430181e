' Part of the stand-ins for Microsoft Excel and Word (Excel.vb, Word.vb).

' What both applications share: made visible, each prints what it holds to standard output.
Public MustInherit Class OfficeApplication

    Private bVisible As Boolean

    Public Property Visible As Boolean
        Get
            Return bVisible
        End Get
        Set(value As Boolean)
            bVisible = value
            If value Then Print()
        End Set
    End Property

    Protected MustOverride Sub Print()

End Class

' Their Workbooks and Documents, which keep what Add made, in order.
Public Class OfficeCollection(Of T As New)

    Friend ReadOnly Added As New List(Of T)

    Public Function Add() As T
        Added.Add(New T)
        Return Added(Added.Count - 1)
    End Function

End Class

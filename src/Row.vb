''' <summary>
''' Holds one row's data: an untyped tag, a checked flag and its cell strings.
''' </summary>
Public Class Row

    Public Tag
    Public IsChecked As Boolean
    Public CellsArr() As String
End Class

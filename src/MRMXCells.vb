''' <summary>
''' Pairs a public integer value with a public Boolean show flag.
''' </summary>
Public Class MRMXCells
    Public value As Integer
    Public show As Boolean

End Class

''' <summary>
''' Holds the four integer edges of a rectangle: left, top, right and bottom.
''' </summary>
Public Structure RECT
    Public Left As Integer
    Public Top As Integer
    Public Right As Integer
    Public Bottom As Integer
End Structure

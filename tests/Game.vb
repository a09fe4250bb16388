Imports System.Reflection

''' <summary>
''' Opens the game window as the program does, less Load's trial message boxes, and reaches the
''' window's private state and protected event raisers.
''' </summary>
Module Game
    Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Function Open() As MRMain
        Dim form As New MRMain
        RemoveHandler form.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), form, "MRMain_Load"), EventHandler)
        form.Show()
        Return form
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, Hidden).GetValue(target)
    End Function

    Sub Raise(ByVal target As Object, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType.GetMethod(onEvent, Hidden).Invoke(target, New Object() {e})
    End Sub

    Sub Press(ByVal box As Control, ByVal x As Integer, ByVal y As Integer)
        Raise(box, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Function Cell(ByVal form As MRMain, ByVal x As Integer, ByVal y As Integer) As MRMXCells
        Return Field(form, "Grid")(x, y)
    End Function

    ' A click in the middle of the cell as the stretched board shows it.
    Sub ClickCell(ByVal form As MRMain, ByVal x As Integer, ByVal y As Integer)
        Dim n As Integer = Field(form, "dimen") + 1
        Press(form.p_Game, (2 * x + 1) * form.p_Game.Width \ (2 * n), (2 * y + 1) * form.p_Game.Height \ (2 * n))
    End Sub

    Function Pixel(ByVal picture As Image, ByVal x As Integer, ByVal y As Integer) As Integer
        Return DirectCast(picture, Bitmap).GetPixel(x, y).ToArgb
    End Function
End Module

''' <summary>
''' A memory-matching game on a form: a square board holds pairs of numbers, and each number picks a
''' 64-pixel tile from a tile sheet five tiles wide. NewGame sizes the board, fills Grid through
''' Set_matrix and draws every cell into a bitmap through Gr1. Clicks turn over up to two cells,
''' which are recorded in TurnedX/TurnedY while stato counts them. Timer1 then hides a mismatched
''' pair and resets stato. The card back comes from the p_back sheet by index Back1, and the tile
''' sheet can be rebuilt from a folder or loaded from the images folder.
''' </summary>
Public Class MRMain
    ''' <summary>
    ''' Draws on the bitmap shown in p_Game; NewGame disposes it and creates a new one for each
    ''' board.
    ''' </summary>
    Dim Gr1 As System.Drawing.Graphics

    ''' <summary>
    ''' Highest cell index, which is side minus one; 0 makes the paint and win routines return at
    ''' once.
    ''' </summary>
    Dim dimen As Integer

    ''' <summary>
    ''' Fixed at 9x9, but only indices 0 to dimen are used.
    ''' </summary>
    Dim Grid(8, 8) As MRMXCells

    ''' <summary>
    ''' Coordinates of the first and second cell turned in the current attempt, indexed by stato (0
    ''' or 1).
    ''' </summary>
    Dim TurnedX(2) As Integer
    Dim TurnedY(2) As Integer
    ''' <summary>
    ''' Index of the chosen back tile in p_back, counted row by row with five per row.
    ''' </summary>
    Dim Back1 As Integer

    ''' <summary>
    ''' Cells turned in the current attempt; at 2, clicks are ignored until Timer1 fires.
    ''' </summary>
    Dim stato As Integer
    Private Sub MRMenu_NewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MRMenu_NewGame.Click
        Panel_New.Visible = True
        SelectBack(True)
    End Sub
    Sub Set_matrix()
        Dim i, a1 As Integer

        ' a1 is the number of pairs: a side of 4 gives dimen 3, so 16 / 2 = 8 pairs valued 1 to 8.
        a1 = (dimen + 1) * (dimen + 1)
        a1 = a1 / 2
        Dim n1 As Integer = 0
        i = 1
        Dim x1, y1 As Integer
        Randomize()

        ' All 81 cells are reset so that values from a larger earlier board do not linger.
        For x1 = 0 To 8
            For y1 = 0 To 8
                Grid(x1, y1) = New MRMXCells
                Grid(x1, y1).value = 0
                Grid(x1, y1).show = False
            Next
        Next

        ' Each value is placed in two random empty cells, with n1 counting the two. Values start
        ' at 1 because 0 marks an empty cell.
        While i < a1 + 1
            ' Converting to Integer rounds, giving 0 to dimen; with dimen 3, 0 comes only from [0,
            ' 0.5) and 3 only from [2.5, 3).
            x1 = Rnd() * dimen
            y1 = Rnd() * dimen
            If Grid(x1, y1).value = 0 Then
                Grid(x1, y1).value = i
                Grid(x1, y1).show = False
                n1 = n1 + 1
                If n1 = 2 Then
                    n1 = 0
                    i = i + 1
                End If
            End If
        End While
    End Sub
    Sub NewGame(ByVal side As Integer)
        dimen = side - 1
        SelectBack(False)

        ' Each cell takes 75 pixels.
        Dim boardBitmap As New Bitmap(side * 75, side * 75, Imaging.PixelFormat.Format24bppRgb)


        Set_matrix()
        ' The old Graphics and image are disposed before the new bitmap replaces them.
        If Gr1 IsNot Nothing Then Gr1.Dispose() : p_Game.Image.Dispose()
        p_Game.Image = boardBitmap
        Gr1 = Graphics.FromImage(p_Game.Image)

        Gr1.Clear(Color.White)

        Paint_ALL_Images()
        ' Clears any half-finished attempt from the previous board.
        stato = 0
        p_Game.Invalidate()
    End Sub
    Sub Paint_ALL_Images()
        If dimen = 0 Then Exit Sub
        Dim i, a1 As Integer

        For a1 = 0 To dimen
            For i = 0 To dimen
                Paint_single_Images(a1, i)


            Next
        Next
    End Sub
    Function Check_Win() As Boolean
        Dim i, a1 As Integer

        Dim allShown As Boolean = True
        ' Leaving here returns the default False.
        If dimen = 0 Then Exit Function


        For a1 = 0 To dimen
            For i = 0 To dimen

                If Grid(a1, i).show = False Then allShown = False


            Next
        Next
        Return allShown
    End Function
    Sub Paint_single_Images(ByVal x As Integer, ByVal y As Integer)
        If dimen = 0 Then Exit Sub

        Dim cellLeft, cellTop As Integer

        ' Cell origin: x = 2 gives 2 * 75 + 5 = 155.
        cellLeft = x * 75 + 5
        cellTop = y * 75 + 5

        Gr1.FillRectangle(Brushes.White, cellLeft, cellTop, 74, 74)

        If Grid(x, y).show Then
            ' A turned cell shows the tile selected by its value.
            Gr1.DrawImage(p_tiles.Image, cellLeft + 2, cellTop + 2, Return_Rect(Grid(x, y).value), GraphicsUnit.Pixel)
        Else
            ' A hidden cell shows a black square under the chosen back tile.
            Gr1.FillRectangle(Brushes.Black, cellLeft + 3, cellTop + 3, 64, 64)
            Gr1.DrawImage(p_back.Image, cellLeft, cellTop, Return_Rect(Back1), GraphicsUnit.Pixel)
        End If
    End Sub


    Private Sub Panel_New_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel_New.Paint

        e.Graphics.DrawRectangle(New Pen(Color.Black), 1, 1, Panel_New.Width - 2, Panel_New.Height - 2)
        e.Graphics.FillRectangle(New SolidBrush(Color.Blue), 2, 2, Panel_New.Width - 4, Panel_New.Height \ 15)


        e.Graphics.DrawString("New Game", New Drawing.Font("Tahoma", 8, FontStyle.Bold), New SolidBrush(Color.White), 1, 1)

    End Sub

    Private Sub MRMain_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Paint_ALL_Images()

    End Sub

    Private Sub b_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_Cancel.Click
        Panel_New.Visible = False
    End Sub

    Private Sub MRMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first game and the image lists are set up only when the shareware check returns
        ' True.
        If Input_BoxX(True) Then
            NewGame(6)
            Get_folders(Nothing, True)

            Get_files_images()
        End If

    End Sub
    Function Return_Rect(ByVal valx As Integer) As System.Drawing.Rectangle

        Dim x, y As Integer
        ' The index maps to a five-column grid of 64-pixel cells: value 7 gives column 2, row 1,
        ' so the rectangle starts at (128, 64).
        x = valx Mod 5
        y = Int(valx / 5)

        x = x * 64
        y = y * 64

        Return New Rectangle(x, y, 64, 64)
    End Function
    Private Sub p_Game_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_Game.MouseDown
        Dim column, row As Integer

        If stato <> 2 Then
            ' Cell size comes from the control's size divided by the number of cells, not from the
            ' 75-pixel drawing size.
            Dim cellSize As Double = p_Game.Width / (dimen + 1)

            column = Int(e.X / cellSize)

            cellSize = p_Game.Height / (dimen + 1)

            row = Int(e.Y / cellSize)

            ' Only hidden cells count as a turn, so clicking a shown cell leaves stato unchanged.
            If Grid(column, row).show = False Then
                TurnedX(stato) = column
                TurnedY(stato) = row
                stato = stato + 1
                Grid(column, row).show = True
                Paint_single_Images(column, row)
                ' The second turn starts the timer, and stato = 2 blocks further clicks until the
                ' timer ticks.
                If stato = 2 Then Timer1.Enabled = True

            End If
            If Check_Win() Then MsgBox("You Win!!!", MsgBoxStyle.Information, "CALVINEX Memory X")
        End If
        p_Game.Invalidate()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        stato = 0
        ' A matching pair stays shown, while a mismatched pair is hidden and repainted.
        If Grid(TurnedX(0), TurnedY(0)).value <> Grid(TurnedX(1), TurnedY(1)).value Then

            Grid(TurnedX(0), TurnedY(0)).show = False
            Grid(TurnedX(1), TurnedY(1)).show = False
            Paint_single_Images(TurnedX(0), TurnedY(0))
            Paint_single_Images(TurnedX(1), TurnedY(1))

        End If
        p_Game.Invalidate()


        ' Disabling the timer makes each started timer fire only once.
        Timer1.Enabled = False
    End Sub

    Private Sub b2x2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b2x2.Click
        NewGame(2)
        Panel_New.Visible = False
    End Sub

    Private Sub b4x4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b4x4.Click
        NewGame(4)
        Panel_New.Visible = False
    End Sub

    Private Sub b6x6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b6x6.Click
        NewGame(6)
        Panel_New.Visible = False
    End Sub
    ''' <summary>
    ''' Black frames are drawn on all 30 slots (5 by 6), which covers the previous red mark; with
    ''' highlight, a red frame marks the Back1 slot.
    ''' </summary>
    Sub SelectBack(ByVal highlight As Boolean)
        Dim i, i2, a1 As Integer


        Dim Gr2 As Graphics = Graphics.FromImage(p_back.Image)
        For i = 0 To 5
            For a1 = 0 To 4

                Gr2.DrawRectangle(New Pen(Color.Black, 4), a1 * 64, i * 64, 63, 63)

            Next

        Next
        If highlight Then
            i2 = 0
            For i = 0 To 5
                For a1 = 0 To 4
                    ' i2 counts row by row, so it matches Back1 = column + row * 5.
                    If i2 = Back1 Then Gr2.DrawRectangle(New Pen(Color.Red, 4), a1 * 64, i * 64, 63, 63)
                    i2 = i2 + 1
                Next
            Next
        End If
        Gr2.Dispose()
        p_back.Invalidate()
    End Sub

    Private Sub p_back_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_back.MouseDown
        Dim cellWidth, cellHeight As Integer
        cellWidth = p_back.Width / 5
        cellHeight = p_back.Height / 6
        ' A click in column 2, row 3 gives Back1 = 2 + 3 * 5 = 17.
        Back1 = Int(e.X / cellWidth) + Int(e.Y / cellHeight) * 5
        SelectBack(True)
    End Sub

   
    ''' <summary>
    ''' Each file is scaled into the next 64-pixel slot, row by row, for at most 30 slots. Any
    ''' exception, such as a file that is not an image, shows the message, and the tiles already
    ''' drawn stay.
    ''' </summary>
    Sub Create_from_folder(ByVal folderx As String)
        Try
            Dim files1 As String() = System.IO.Directory.GetFiles(folderx)
            Dim tilesGraphics As Graphics = Graphics.FromImage(p_tiles.Image)
            Dim x1, y1 As Integer


            For Each file As String In files1

                Dim picture As System.Drawing.Image = New Bitmap(file)
                Dim destRect As System.Drawing.Rectangle = New Rectangle(x1 * 64, y1 * 64, 64, 64)

                Dim srcRect As System.Drawing.Rectangle = New Rectangle(0, 0, picture.Width, picture.Height)

                tilesGraphics.DrawImage(picture, destRect, srcRect, GraphicsUnit.Pixel)
                picture.Dispose()
                p_tiles.Invalidate()
                x1 = x1 + 1
                If x1 = 5 Then
                    x1 = 0 : y1 = y1 + 1
                    If y1 > 5 Then Exit For
                End If
            Next
            tilesGraphics.Dispose()

        Catch ee As Exception
            MsgBox("Error reading images!!!", MsgBoxStyle.Critical, "CALVINEX MemoryX")
        End Try

    End Sub
    ''' <summary>
    ''' Lists the subfolders of the node's folder, whose full path is in Tag, or of the root
    ''' separator when nodx is Nothing. If the folder cannot be read, the node is left without
    ''' children.
    ''' </summary>
    Sub Get_folders(ByVal nodx As TreeNode, ByVal start As Boolean)
        If start Then Tree_Folder.Nodes.Clear()
        Dim s1, folder1 As String
        If nodx IsNot Nothing Then
            folder1 = nodx.Tag
        Else
            folder1 = System.IO.Path.DirectorySeparatorChar
        End If
        Dim subfolders As String()
        Try
            subfolders = System.IO.Directory.GetDirectories(folder1)
        Catch ee As Exception
            Exit Sub
        End Try
        Array.Sort(subfolders)
        Dim n1 As TreeNode
        For Each subfolder As String In subfolders


            If nodx Is Nothing Then
                ' The root is the separator itself, so only its length is removed; below
                ' it the separator is removed too.
                s1 = subfolder.Remove(0, folder1.Length)
            Else
                ' Below the root, the parent path and its separator are removed, leaving only the
                ' folder name.
                s1 = subfolder.Remove(0, folder1.Length + 1)
            End If
            If nodx Is Nothing Then
                n1 = Tree_Folder.Nodes.Add(s1)
            Else
                n1 = nodx.Nodes.Add(s1)
            End If
            ' The full path is kept in Tag for expanding the node later and for b_select.
            n1.Tag = subfolder
        Next
    End Sub

    Private Sub Tree_Folder_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree_Folder.AfterSelect

        ' Children are loaded the first time a node with none is selected.
        If e.Node.Nodes.Count = 0 Then Get_folders(e.Node, False)
        Folder_l.Text = "Folder:" & e.Node.Tag

    End Sub

    Private Sub b_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b_select.Click
        If Tree_Folder.SelectedNode Is Nothing Then Exit Sub
        Create_from_folder(Tree_Folder.SelectedNode.Tag)
    End Sub


    Public Sub Get_files_images()
        Dim folderx As String
        Try
            folderx = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

            ' The trailing separator lets the Remove below strip the folder prefix, leaving the
            ' bare file name.
            folderx = System.IO.Path.Combine(folderx, "images") & System.IO.Path.DirectorySeparatorChar
            Files_Jpg.Items.Clear()

            Dim files1 As String() = System.IO.Directory.GetFiles(folderx)


            Dim s1 As String
            For Each file As String In files1
                s1 = file.Remove(0, folderx.Length)

                Files_Jpg.Items.Add(New ListViewItem(s1))
            Next

        Catch ee As Exception
            MsgBox("Error reading images!!!", MsgBoxStyle.Critical, "CALVINEX MemoryX")
        End Try


    End Sub

    Private Sub MRMenu_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MRMenu_Exit.Click
        Application.Exit()
    End Sub

    Private Sub Files_Jpg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Files_Jpg.SelectedIndexChanged
        If Files_Jpg.SelectedIndices.Count <= 0 Then Exit Sub

        Dim folderx As String
        folderx = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        folderx = System.IO.Path.Combine(folderx, "images", Files_Jpg.Items(Files_Jpg.SelectedIndices(0)).Text)

        ' The new image is assigned before the old one is disposed, so p_tiles never holds a
        ' disposed image.
        Dim oldTiles As Image = p_tiles.Image
        p_tiles.Image = New Bitmap(folderx)
        oldTiles.Dispose()

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The code treats -1 as the activated state; in any other state it shows the license form
        ' and then repeats the check.
        If MRLicense.Check_shareware() = -1 Then
            MsgBox("Software activated!!")
        Else

            Dim x_fr As New MRLicense_Frm
            x_fr.ShowDialog()
            Input_BoxX(True)
        End If

    End Sub
    ''' <summary>
    ''' A result of 0 means expired: after the license form, any result other than -1 exits the
    ''' application and returns False. Other values that are not -1 are shown as days left when b1
    ''' is set.
    ''' </summary>
    Function Input_BoxX(ByVal b1 As Boolean) As Boolean
        If MRLicense.Check_shareware = 0 Then
            MsgBox("Shareware period expired!!!!", MsgBoxStyle.Critical, "CALVINEX Square!!!")
            Dim x_fr As New MRLicense_Frm
            x_fr.ShowDialog()

            If MRLicense.Check_shareware <> -1 Then
                Application.Exit()
                Return False
            End If

        ElseIf MRLicense.Check_shareware <> -1 Then
            If b1 Then MsgBox("Shareware version, you have " & MRLicense.Check_shareware() & " days left!!!!", MsgBoxStyle.Information, "CALVINEX Memory X")
        End If
        Return True
    End Function
End Class

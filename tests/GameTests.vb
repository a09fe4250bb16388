''' <summary>
''' Each test gets its own window from Game.Open, and xUnit builds a new instance per test, so no
''' board or panel state carries over; Dispose closes the window afterwards. The tests drive the
''' form through its public controls and PerformClick, and use the Game helpers to read private
''' fields such as Grid and stato. They call protected raisers such as OnMouseDown and OnTick
''' directly, so nothing waits for real input or a real timer. The board is checked in 75‑pixel
''' cells and the tile sheets in 64‑pixel tiles.
''' </summary>
Public Class GameTests
    Implements IDisposable

    Private ReadOnly form As MRMain = Game.Open()

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Public Sub Start_draws_a_face_down_board_and_fills_the_folder_tree_and_the_tiles_list()
        form.NewGame(6)
        form.Get_folders(Nothing, True)
        form.Get_files_images()

        ' A 6 by 6 board at 75 pixels per cell gives 450 by 450.
        Assert.Equal(New Size(450, 450), form.p_Game.Image.Size)
        For x = 0 To 5
            For y = 0 To 5
                Assert.False(Cell(form, x, y).show)
                ' The point x*75+40 falls inside each cell, so a face‑down card must paint black
                ' there.
                Assert.Equal(Color.Black.ToArgb, Pixel(form.p_Game.Image, x * 75 + 40, y * 75 + 40))
            Next
        Next
        ' The tree's top level must list the root folders by name in ordinal order.
        Dim rootFolders = Directory.GetDirectories("/").Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d, StringComparer.Ordinal)
        Assert.Equal(rootFolders, form.Tree_Folder.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Contains("blank.png", form.Files_Jpg.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Public Sub New_game_panel_picks_a_back_and_starts_each_board_size_or_cancels()
        form.MRMenu_NewGame.PerformClick()
        Assert.True(form.Panel_New.Visible)
        ' Pressing at (50, 60) must choose back 12. The pixel just inside that tile's corner at
        ' (129, 129) of the 64‑pixel sheet turns red.
        Press(form.p_back, 50, 60)
        Assert.Equal(12, Field(form, "Back1"))
        Assert.Equal(Color.Red.ToArgb, Pixel(form.p_back.Image, 2 * 64 + 1, 2 * 64 + 1))
        ' The lime square covers pixels 16 to 47 of the chosen back tile, so the board can later
        ' show which back it copied.
        Using paint = Graphics.FromImage(form.p_back.Image)
            paint.FillRectangle(Brushes.Lime, 2 * 64 + 16, 2 * 64 + 16, 32, 32)
        End Using

        For Each button In {form.b2x2, form.b4x4, form.b6x6}
            Dim size As Integer = Val(button.Text)
            ' The panel is already open for the first size, 2. Starting a game hides it, so it is
            ' reopened before the larger sizes.
            If size > 2 Then form.MRMenu_NewGame.PerformClick()
            button.PerformClick()
            Assert.False(form.Panel_New.Visible)
            Assert.Equal(size * 75, form.p_Game.Image.Width)
            ' (37, 37) is 32 pixels into a back drawn 5 pixels inside the cell, so it lands in the
            ' lime square.
            Assert.Equal(Color.Lime.ToArgb, Pixel(form.p_Game.Image, 5 + 32, 5 + 32))
        Next
        ' After the games start, the red mark is gone from the back sheet.
        Assert.Equal(Color.Black.ToArgb, Pixel(form.p_back.Image, 2 * 64 + 1, 2 * 64 + 1))

        form.MRMenu_NewGame.PerformClick()
        form.b_Cancel.PerformClick()
        Assert.False(form.Panel_New.Visible)
    End Sub

    <Fact>
    Public Sub Play_turns_back_an_unmatched_pair_and_keeps_a_matched_one()
        form.NewGame(2)
        ' A 2 by 2 board holds one pair of each of two values, so (0,0) has exactly one partner
        ' and the other two cells differ from it.
        Dim cells = {New Point(0, 0), New Point(1, 0), New Point(0, 1), New Point(1, 1)}
        Dim first = cells(0)
        Dim value = Cell(form, 0, 0).value
        Dim partner = cells.Skip(1).First(Function(c) Cell(form, c.X, c.Y).value = value)
        Dim other = cells.First(Function(c) Cell(form, c.X, c.Y).value <> value)

        ClickCell(form, first.X, first.Y)
        ClickCell(form, other.X, other.Y)
        Assert.True(Cell(form, other.X, other.Y).show)
        Assert.True(form.Timer1.Enabled)
        ' Calling OnTick stands in for the timer firing. An unmatched pair turns back down and the
        ' timer stops.
        Raise(form.Timer1, "OnTick", EventArgs.Empty)
        Assert.False(Cell(form, first.X, first.Y).show)
        Assert.False(Cell(form, other.X, other.Y).show)
        Assert.False(form.Timer1.Enabled)

        ClickCell(form, first.X, first.Y)
        ClickCell(form, partner.X, partner.Y)
        Raise(form.Timer1, "OnTick", EventArgs.Empty)
        Assert.True(Cell(form, first.X, first.Y).show)
        Assert.True(Cell(form, partner.X, partner.Y).show)
        ' The win check fails while two cards are still down.
        Assert.False(form.Check_Win())

        For Each c In cells
            Cell(form, c.X, c.Y).show = True
        Next
        Assert.True(form.Check_Win())
    End Sub

    <Fact>
    Public Sub Picking_a_file_in_the_tiles_list_makes_it_the_tile_sheet()
        form.TabS.SelectedTab = form.t2
        form.Get_files_images()
        Dim before = form.p_tiles.Image
        ' Selecting the first item loads it at once. 320 by 384 is 5 by 6 tiles of 64 pixels.
        form.Files_Jpg.Items(0).Selected = True
        Assert.NotSame(before, form.p_tiles.Image)
        Assert.Equal(New Size(320, 384), form.p_tiles.Image.Size)
    End Sub

    <Fact>
    Public Sub Select_draws_a_folders_pictures_five_to_a_row_and_a_new_game_shows_them()
        ' The temporary folder holds six single‑colour pictures and an empty subfolder named gone.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim colors = {Color.Red, Color.Lime, Color.Blue, Color.Yellow, Color.Cyan, Color.Magenta}
        Dim gone = Path.Combine(folder, "gone")
        Directory.CreateDirectory(gone)
        For i = 0 To colors.Length - 1
            Using picture As New Bitmap(10, 10)
                Graphics.FromImage(picture).Clear(colors(i))
                picture.Save(Path.Combine(folder, i & ".png"))
            End Using
        Next

        form.TabS.SelectedTab = form.t2
        form.Get_folders(Nothing, True)
        Dim nodes = form.Tree_Folder.Nodes
        ' The tree is walked one path part at a time. The empty part before the leading separator
        ' is dropped.
        For Each part In folder.Split(Path.DirectorySeparatorChar).Where(Function(p) p <> "")
            form.Tree_Folder.SelectedNode = nodes.Cast(Of TreeNode).First(Function(n) n.Text = part)
            nodes = form.Tree_Folder.SelectedNode.Nodes
        Next
        Dim folderNode = form.Tree_Folder.SelectedNode
        ' The node for gone is selected only after its folder is deleted, and the label must still
        ' show its path.
        Directory.Delete(gone)
        form.Tree_Folder.SelectedNode = nodes(0)
        Assert.Equal("Folder:" & gone, form.Folder_l.Text)
        form.Tree_Folder.SelectedNode = folderNode
        Assert.Equal("Folder:" & folder, form.Folder_l.Text)
        form.b_select.PerformClick()
        Directory.Delete(folder, True)

        ' Tile i sits at column i Mod 5 and row i \ 5, so picture 5 is read at (32, 96).
        Dim squares = Enumerable.Range(0, 6).Select(Function(i) Pixel(form.p_tiles.Image, (i Mod 5) * 64 + 32, (i \ 5) * 64 + 32))
        ' Both sides are sorted, so the order in which the files are read does not matter.
        Assert.Equal(colors.Select(Function(c) c.ToArgb).OrderBy(Function(c) c), squares.OrderBy(Function(c) c))

        form.NewGame(2)
        ClickCell(form, 0, 0)
        ' The face shown at (40, 40) must be the tile whose index is the cell's value.
        Assert.Equal(squares(Cell(form, 0, 0).value), Pixel(form.p_Game.Image, 40, 40))
    End Sub

    <Fact>
    Public Sub Set_matrix_places_each_pair_twice_inside_the_board_only_and_differently_each_start()
        form.NewGame(6)
        ' Starting the 4 by 4 game after the 6 by 6 one checks that old values outside the smaller
        ' board are cleared.
        form.NewGame(4)
        Dim counts(8) As Integer
        For x = 0 To 8
            For y = 0 To 8
                Dim inside = x < 4 And y < 4
                Assert.Equal(inside, Cell(form, x, y).value <> 0)
                counts(Cell(form, x, y).value) += 1
            Next
        Next
        ' Index 0 counts the empty cells. Each of the values 1 to 8 must appear exactly twice on
        ' 16 cells.
        Assert.All(counts.Skip(1), Sub(n) Assert.Equal(2, n))

        Dim layouts As New List(Of String)
        ' Each start finds the generator in the same state, as a freshly started program does.
        For start = 1 To 2
            Rnd(-1) : Randomize(1)
            ' The pause lets time pass between the two starts, while the generator state stays
            ' identical.
            Threading.Thread.Sleep(50)
            form.NewGame(6)
            layouts.Add(String.Join(",", From x In Enumerable.Range(0, 6) From y In Enumerable.Range(0, 6) Select Cell(form, x, y).value))
        Next
        Assert.NotEqual(layouts(0), layouts(1))
    End Sub

    <Fact>
    Public Sub Board_clicks_map_through_the_stretched_box_and_skip_up_cards_and_waiting_pairs()
        form.NewGame(6)
        ' One pixel past the corner of column 5, row 1, measured on the box's own size, must turn
        ' that card up.
        Press(form.p_Game, form.p_Game.Width * 5 \ 6 + 1, form.p_Game.Height \ 6 + 1)
        Assert.True(Cell(form, 5, 1).show)
        ClickCell(form, 5, 1)
        ' Clicking a card that is already up leaves one card waiting.
        Assert.Equal(1, Field(form, "stato"))

        ClickCell(form, 0, 0)
        ClickCell(form, 2, 2)
        Assert.Equal(2, Field(form, "stato"))
        ' With two cards waiting, a further click is ignored.
        Assert.False(Cell(form, 2, 2).show)
    End Sub
End Class

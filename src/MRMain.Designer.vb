<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MRMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private MRMenu As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MRMain))
        Me.MRMenu = New System.Windows.Forms.MainMenu
        Me.MRMenu_Game = New System.Windows.Forms.MenuItem
        Me.MRMenu_NewGame = New System.Windows.Forms.MenuItem
        Me.MRMenu_Exit = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.TabS = New System.Windows.Forms.TabControl
        Me.t1 = New System.Windows.Forms.TabPage
        Me.p_Game = New System.Windows.Forms.PictureBox
        Me.t2 = New System.Windows.Forms.TabPage
        Me.b_select = New System.Windows.Forms.Button
        Me.Tree_Folder = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.Folder_l = New System.Windows.Forms.Label
        Me.Files_Jpg = New System.Windows.Forms.ListView
        Me.Column_Files = New System.Windows.Forms.ColumnHeader
        Me.p_tiles = New System.Windows.Forms.PictureBox
        Me.Panel_New = New System.Windows.Forms.Panel
        Me.b6x6 = New System.Windows.Forms.Button
        Me.b4x4 = New System.Windows.Forms.Button
        Me.b2x2 = New System.Windows.Forms.Button
        Me.b_Cancel = New System.Windows.Forms.Button
        Me.p_back = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer
        Me.TabS.SuspendLayout()
        Me.t1.SuspendLayout()
        Me.t2.SuspendLayout()
        Me.Panel_New.SuspendLayout()
        Me.SuspendLayout()
        '
        'MRMenu
        '
        Me.MRMenu.MenuItems.Add(Me.MRMenu_Game)
        Me.MRMenu.MenuItems.Add(Me.MenuItem1)
        '
        'MRMenu_Game
        '
        Me.MRMenu_Game.MenuItems.Add(Me.MRMenu_NewGame)
        Me.MRMenu_Game.MenuItems.Add(Me.MRMenu_Exit)
        Me.MRMenu_Game.Text = "Game"
        '
        'MRMenu_NewGame
        '
        Me.MRMenu_NewGame.Text = "New Game"
        '
        'MRMenu_Exit
        '
        Me.MRMenu_Exit.Text = "Exit"
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.Text = "Info"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "License"
        '
        'TabS
        '
        Me.TabS.Controls.Add(Me.t1)
        Me.TabS.Controls.Add(Me.t2)
        Me.TabS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabS.Location = New System.Drawing.Point(0, 0)
        Me.TabS.Name = "TabS"
        Me.TabS.SelectedIndex = 0
        Me.TabS.Size = New System.Drawing.Size(240, 268)
        Me.TabS.TabIndex = 0
        '
        't1
        '
        Me.t1.Controls.Add(Me.p_Game)
        Me.t1.Location = New System.Drawing.Point(0, 0)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(240, 245)
        Me.t1.Text = "Game"
        '
        'p_Game
        '
        Me.p_Game.Dock = System.Windows.Forms.DockStyle.Fill
        Me.p_Game.Location = New System.Drawing.Point(0, 0)
        Me.p_Game.Name = "p_Game"
        Me.p_Game.Size = New System.Drawing.Size(240, 245)
        Me.p_Game.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        't2
        '
        Me.t2.Controls.Add(Me.b_select)
        Me.t2.Controls.Add(Me.Tree_Folder)
        Me.t2.Controls.Add(Me.Folder_l)
        Me.t2.Controls.Add(Me.Files_Jpg)
        Me.t2.Controls.Add(Me.p_tiles)
        Me.t2.Location = New System.Drawing.Point(0, 0)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(232, 242)
        Me.t2.Text = "Images"
        '
        'b_select
        '
        Me.b_select.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.b_select.Location = New System.Drawing.Point(187, 114)
        Me.b_select.Name = "b_select"
        Me.b_select.Size = New System.Drawing.Size(50, 29)
        Me.b_select.TabIndex = 8
        Me.b_select.Text = "Select"
        '
        'Tree_Folder
        '
        Me.Tree_Folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tree_Folder.ImageIndex = 0
        Me.Tree_Folder.ImageList = Me.ImageList1
        Me.Tree_Folder.Location = New System.Drawing.Point(4, 114)
        Me.Tree_Folder.Name = "Tree_Folder"
        Me.Tree_Folder.SelectedImageIndex = 0
        Me.Tree_Folder.Size = New System.Drawing.Size(182, 126)
        Me.Tree_Folder.TabIndex = 7
        '
        'ImageList1
        '
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        '
        'Folder_l
        '
        Me.Folder_l.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Folder_l.Location = New System.Drawing.Point(4, 94)
        Me.Folder_l.Name = "Folder_l"
        Me.Folder_l.Size = New System.Drawing.Size(233, 15)
        Me.Folder_l.Text = "Select a Folder with your jpg Pictures"
        '
        'Files_Jpg
        '
        Me.Files_Jpg.Columns.Add(Me.Column_Files)
        Me.Files_Jpg.FullRowSelect = True
        Me.Files_Jpg.Location = New System.Drawing.Point(95, 4)
        Me.Files_Jpg.Name = "Files_Jpg"
        Me.Files_Jpg.Size = New System.Drawing.Size(142, 87)
        Me.Files_Jpg.TabIndex = 1
        Me.Files_Jpg.View = System.Windows.Forms.View.Details
        '
        'Column_Files
        '
        Me.Column_Files.Text = "Tiles"
        Me.Column_Files.Width = 102
        '
        'p_tiles
        '
        Me.p_tiles.Image = CType(resources.GetObject("p_tiles.Image"), System.Drawing.Image)
        Me.p_tiles.Location = New System.Drawing.Point(4, 4)
        Me.p_tiles.Name = "p_tiles"
        Me.p_tiles.Size = New System.Drawing.Size(72, 87)
        Me.p_tiles.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Panel_New
        '
        Me.Panel_New.Controls.Add(Me.b6x6)
        Me.Panel_New.Controls.Add(Me.b4x4)
        Me.Panel_New.Controls.Add(Me.b2x2)
        Me.Panel_New.Controls.Add(Me.b_Cancel)
        Me.Panel_New.Controls.Add(Me.p_back)
        Me.Panel_New.Location = New System.Drawing.Point(30, 3)
        Me.Panel_New.Name = "Panel_New"
        Me.Panel_New.Size = New System.Drawing.Size(184, 164)
        Me.Panel_New.Visible = False
        '
        'b6x6
        '
        Me.b6x6.Location = New System.Drawing.Point(122, 85)
        Me.b6x6.Name = "b6x6"
        Me.b6x6.Size = New System.Drawing.Size(55, 28)
        Me.b6x6.TabIndex = 10
        Me.b6x6.Text = "6x6"
        '
        'b4x4
        '
        Me.b4x4.Location = New System.Drawing.Point(122, 51)
        Me.b4x4.Name = "b4x4"
        Me.b4x4.Size = New System.Drawing.Size(55, 28)
        Me.b4x4.TabIndex = 9
        Me.b4x4.Text = "4x4"
        '
        'b2x2
        '
        Me.b2x2.Location = New System.Drawing.Point(122, 17)
        Me.b2x2.Name = "b2x2"
        Me.b2x2.Size = New System.Drawing.Size(55, 28)
        Me.b2x2.TabIndex = 8
        Me.b2x2.Text = "2x2"
        '
        'b_Cancel
        '
        Me.b_Cancel.Location = New System.Drawing.Point(122, 134)
        Me.b_Cancel.Name = "b_Cancel"
        Me.b_Cancel.Size = New System.Drawing.Size(55, 23)
        Me.b_Cancel.TabIndex = 5
        Me.b_Cancel.Text = "Cancel"
        '
        'p_back
        '
        Me.p_back.Image = CType(resources.GetObject("p_back.Image"), System.Drawing.Image)
        Me.p_back.Location = New System.Drawing.Point(6, 19)
        Me.p_back.Name = "p_back"
        Me.p_back.Size = New System.Drawing.Size(110, 138)
        Me.p_back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'MRMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.Panel_New)
        Me.Controls.Add(Me.TabS)
        Me.Menu = Me.MRMenu
        Me.Name = "MRMain"
        Me.Text = "CALVINEX Memory X"
        Me.TabS.ResumeLayout(False)
        Me.t1.ResumeLayout(False)
        Me.t2.ResumeLayout(False)
        Me.Panel_New.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MRMenu_Game As System.Windows.Forms.MenuItem
    Friend WithEvents MRMenu_NewGame As System.Windows.Forms.MenuItem
    Friend WithEvents MRMenu_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents TabS As System.Windows.Forms.TabControl
    Friend WithEvents t1 As System.Windows.Forms.TabPage
    Friend WithEvents t2 As System.Windows.Forms.TabPage
    Friend WithEvents p_Game As System.Windows.Forms.PictureBox
    Friend WithEvents Files_Jpg As System.Windows.Forms.ListView
    Friend WithEvents Column_Files As System.Windows.Forms.ColumnHeader
    Friend WithEvents p_tiles As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_New As System.Windows.Forms.Panel
    Friend WithEvents p_back As System.Windows.Forms.PictureBox
    Friend WithEvents b_Cancel As System.Windows.Forms.Button
    Friend WithEvents b6x6 As System.Windows.Forms.Button
    Friend WithEvents b4x4 As System.Windows.Forms.Button
    Friend WithEvents b2x2 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Folder_l As System.Windows.Forms.Label
    Friend WithEvents b_select As System.Windows.Forms.Button
    Friend WithEvents Tree_Folder As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class

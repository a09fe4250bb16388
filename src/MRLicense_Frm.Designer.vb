<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MRLicense_Frm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.M_Ok = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.t_code = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'mainMenu1.MenuItems
        '
        Me.mainMenu1.MenuItems.Add(Me.M_Ok)
        '
        'M_Ok
        '
        Me.M_Ok.Text = "&Ok"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 20)
        Me.Label1.Text = "Insert Registration Code:"
        '
        't_code
        '
        Me.t_code.AcceptsReturn = True
        Me.t_code.Location = New System.Drawing.Point(0, 65)
        Me.t_code.Name = "t_code"
        Me.t_code.Size = New System.Drawing.Size(237, 21)
        Me.t_code.TabIndex = 1
        '
        'MRLicense_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.t_code)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.mainMenu1
        Me.Name = "MRLicense_Frm"
        Me.Text = "Software Registration"
        Me.ResumeLayout(False)

    End Sub

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents t_code As System.Windows.Forms.TextBox
    Friend WithEvents M_Ok As System.Windows.Forms.MenuItem

End Class

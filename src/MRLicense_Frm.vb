Public Class MRLicense_Frm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Every keystroke rewrites the License file, so it always holds the full current text.
    ''' </summary>
    Private Sub t_code_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_code.TextChanged
        Save_Code(t_code.Text)
    End Sub

    Private Sub M_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles M_Ok.Click
        Me.Close()


    End Sub
End Class

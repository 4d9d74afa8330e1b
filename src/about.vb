Public Class about
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shows About.txt, which main_Load writes beside the program.
    ''' </summary>
    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtabout.Text = System.IO.File.ReadAllText(Application.StartupPath & "\About.txt")
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

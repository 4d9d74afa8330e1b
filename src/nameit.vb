Public Class nameit
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starts the creation in main. The dialog is only hidden, because main's timrres_Tick still
    ''' reads txtname as the restore point's description.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        main.progress.Visible = True
        main.btnclose.Enabled = False
        main.timrres.Enabled = True
        Me.Hide()
    End Sub
End Class

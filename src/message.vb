''' <summary>
''' Closes itself when btnclose is clicked; the form has no other handler.
''' </summary>
Public Class message
    Inherits System.Windows.Forms.Form
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class

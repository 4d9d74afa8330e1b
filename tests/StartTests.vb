Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub StartOpensMainWithAboutTxtBesideTheProgram()
        Reset()
        Dim about As String = Path.Combine(Application.StartupPath, "About.txt")
        ' Deleting About.txt first means its presence proves that starting the program writes it.
        File.Delete(about)
        Dim shown As Boolean = False
        ' The entry point runs until main closes, so a timer on its message loop checks main and
        ' About.txt and then closes main to end the call.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = Forms.main.Visible AndAlso File.Exists(about)
                                   Forms.main.Close()
                               End Sub
        timer.Start()
        GetType(System_Restore_Manager.main).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub AboutOpensTheAboutBoxWithAboutTxt()
        Reset()
        Forms.main.Show()
        Forms.main.btnabout.PerformClick()
        Assert.True(Forms.about.Visible)
        Assert.Contains("System Restore Manager", Forms.about.txtabout.Text)
        Forms.about.btnclose.PerformClick()
        Assert.False(Forms.about.Visible)
    End Sub

    <Fact>
    Public Sub CloseClosesTheMainWindow()
        Reset()
        Forms.main.Show()
        Forms.main.btnclose.PerformClick()
        ' Close leaves no form open at all, not just main hidden.
        Assert.Equal(0, Application.OpenForms.Count)
    End Sub
End Class

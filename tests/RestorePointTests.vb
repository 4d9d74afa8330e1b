Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test begins with Reset, so seeded points 7, 8 and 9 are back and no form from the test
''' before is open.
''' </summary>
Public Class RestorePointTests
    <Fact>
    Public Sub ListShowsTheSeededPointsWithTheirTypeNames()
        Reset()
        ' Point 7 as a host one hour east of UTC gives it: the same time, with its offset.
        File.WriteAllLines(Path.Combine(State, "restorepoints", "7"), {"20261120093015.123456+060", "12", "Settings changed"})
        ' Answering with no answers still returns every box shown while loading, so an empty list
        ' means main loads this store without any message box.
        Assert.Empty(Answering(Sub() Forms.main.Show()))
        Dim items As ListView.ListViewItemCollection = Forms.main.listrespoints.Items
        Assert.Equal({"7", "8", "9"}, items.Cast(Of ListViewItem).Select(Function(item) item.Text))
        ' Point 7's time 09:30:15 at an offset of +060 minutes is 08:30:15 UTC, and the column
        ' shows that instant in local time with the current culture's default format.
        Assert.Equal(New DateTime(2026, 11, 20, 8, 30, 15, DateTimeKind.Utc).ToLocalTime().ToString(), items(0).SubItems(1).Text)
        Assert.Equal("Settings changed", items(0).SubItems(2).Text)
        Assert.Equal({"Modify Settings", "Application Install", "Critical Update"}, items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(3).Text))
    End Sub

    <Fact>
    Public Sub ListShowsThePlaceholderRowOnAnEmptyStore()
        Reset()
        ' Recreating the folder empty keeps Directory.GetFiles in SystemRestore from throwing, so
        ' main gets zero points rather than an error.
        Directory.Delete(Path.Combine(State, "restorepoints"), True)
        Directory.CreateDirectory(Path.Combine(State, "restorepoints"))
        Forms.main.Show()
        Dim items As ListView.ListViewItemCollection = Forms.main.listrespoints.Items
        Assert.Equal(1, items.Count)
        ' With no points, main fills one row with sequence 0 and the notice in the time column.
        Assert.Equal("0", items(0).Text)
        Assert.Equal("There are no Restore Points", items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CreateWithATypedNameAddsAManualPoint()
        Reset()
        Forms.main.Show()
        Forms.main.btnmkpoints.PerformClick()
        ' The description must be in place before btnok, because the timer that btnok starts reads
        ' txtname.
        Forms.nameit.txtname.Text = "Before update"
        Dim texts As List(Of String) = Answering(Sub()
                                                     Forms.nameit.btnok.PerformClick()
                                                     ' These checks run straight after the click, before
                                                     ' any tick: nameit is hidden and Close is disabled
                                                     ' while the point is made.
                                                     Assert.False(Forms.nameit.Visible)
                                                     Assert.False(Forms.main.btnclose.Enabled)
                                                     ' timrres turning off marks the end of creation;
                                                     ' pumping lets its ticks and the success box run,
                                                     ' for at most 60 seconds.
                                                     PumpUntil(Function() Not Forms.main.timrres.Enabled, 60)
                                                 End Sub)
        Assert.Equal({"Successfully created the Restore Point."}, texts)
        ' CreateRestorePoint numbers the new point one above the highest, 9 + 1 = 10, so it is the
        ' fourth row.
        Dim last As ListViewItem = Forms.main.listrespoints.Items(3)
        Assert.Equal({"10", "Before update", "Manual"}, {last.Text, last.SubItems(2).Text, last.SubItems(3).Text})
        Assert.True(Forms.main.btnclose.Enabled)
        Assert.False(Forms.main.progress.Visible)
    End Sub

    <Fact>
    Public Sub CreateShowsTheMessageFormWhenTheHostFails()
        Reset()
        Forms.main.Show()
        Forms.main.btnmkpoints.PerformClick()
        Dim folder As String = State
        ' With SRM_STATE unset, Path.Combine gets Nothing for the folder and throws
        ' ArgumentNullException, which CreateRestorePoint's IO and access catches do not take, so
        ' creation fails.
        Environment.SetEnvironmentVariable("SRM_STATE", Nothing)
        Dim texts As List(Of String)
        Try
            texts = Answering(Sub()
                                  Forms.nameit.btnok.PerformClick()
                                  PumpUntil(Function() Not Forms.main.timrres.Enabled, 60)
                              End Sub)
        Finally
            Environment.SetEnvironmentVariable("SRM_STATE", folder)
        End Try
        Assert.DoesNotContain("Successfully created the Restore Point.", texts)
        ' The failure is reported in the message form, which stays open because Answering only
        ' answers modal forms.
        Assert.True(Forms.message.Visible)
        Assert.Equal("The Restore Point could not be created.", Forms.message.lblmessage.Text)
        Forms.message.btnclose.PerformClick()
        Assert.False(Forms.message.Visible)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedPointAndNothingWithNoRowSelected()
        Reset()
        Forms.main.Show()
        Forms.main.btnrmvres.PerformClick()
        Assert.Equal(3, Forms.main.listrespoints.Items.Count)
        Forms.main.listrespoints.Items(1).Selected = True
        Forms.main.btnrmvres.PerformClick()
        Assert.Equal({"7", "9"}, Forms.main.listrespoints.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))
        ' The file count checks that point 8 left the store and not only the list.
        Assert.Equal(2, Directory.GetFiles(Path.Combine(State, "restorepoints")).Length)
    End Sub

    <Fact>
    Public Sub RestoreOfTheSelectedPointReachesRestoreAndTheRestart()
        Reset()
        Forms.main.Show()
        Dim restore As String = Path.Combine(State, "restore")
        Dim shutdown As String = Path.Combine(State, "shutdown")
        Dim question As String = "Are you sure you want to Restore your System to the selected time?"
        Answering(Sub() Forms.main.btnrespoints.PerformClick(), DialogResult.Yes)
        Assert.False(File.Exists(restore))
        ' Point 9 is gone by the time it is restored, so Restore fails and nothing restarts.
        Forms.main.listrespoints.Items(2).Selected = True
        File.Delete(Path.Combine(State, "restorepoints", "9"))
        Dim texts As List(Of String) = Answering(Sub() Forms.main.btnrespoints.PerformClick(), DialogResult.Yes)
        Assert.Equal({question, "The System could not be restored to the selected Restore Point."}, texts)
        Forms.main.listrespoints.Items(1).Selected = True
        texts = Answering(Sub() Forms.main.btnrespoints.PerformClick(), DialogResult.Yes)
        Assert.Equal({question}, texts)
        Assert.Equal("8", File.ReadAllText(restore))
        ' The restart's arguments land in the shutdown file, which the test waits up to 10 seconds
        ' for instead of expecting it at once.
        PumpUntil(Function() File.Exists(shutdown), 10)
        Assert.Equal("-r -t 00", File.ReadAllText(shutdown).Trim())
    End Sub
End Class

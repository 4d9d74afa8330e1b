Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Each test compares main's space fields with the third word of the shadowstorage file and with
''' the SystemRestore values under HKLM.
''' </summary>
Public Class SpaceTests
    Const SystemRestoreKey As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\SystemRestore"

    Private Shared Function Maximum() As String
        Return File.ReadAllText(Path.Combine(State, "shadowstorage")).Split(" "c)(2)
    End Function

    Private Shared Sub Register(ByVal name As String, ByVal value As Integer)
        Registry.LocalMachine.OpenSubKey(SystemRestoreKey, True).SetValue(name, value)
    End Sub

    Private Shared Function Registered(ByVal name As String) As Object
        Return Registry.LocalMachine.OpenSubKey(SystemRestoreKey).GetValue(name)
    End Function

    <Fact>
    Public Sub LoadFillsAllocatedUsedAndMaximumFromTheSeed()
        Reset()
        ' EndsWithInputOpen is true only if Show returns within 10 seconds while the inherited
        ' standard input stays open, so loading must not wait for that input to end.
        Assert.True(EndsWithInputOpen(Sub() Forms.main.Show(), 10))
        ' Seeded sizes appear with comma decimals; the hidden field copies the maximum, and the
        ' drive field holds C.
        Assert.Equal({"2,5", "1,25", "11,85", "11,85", "C"}, {Forms.main.txtallocated.Text, Forms.main.txtused.Text,
            Forms.main.txtmax.Text, Forms.main.txthiddenspace.Text, Forms.main.txtmaindrive.Text})
    End Sub

    <Fact>
    Public Sub ApplyChangesWithAHigherMaximumSetsSpaceIntervalAndLifetime()
        Reset()
        Forms.main.Show()
        Forms.main.txtmax.Text = "20"
        Forms.main.txtday.Text = "1"
        Forms.main.txthour.Text = "2"
        Forms.main.txtminute.Text = "0"
        Forms.main.txtsecond.Text = "30"
        Forms.main.txtday2.Text = "30"
        ' 11.85 to 20 is an increase, so the increase question comes first; Answering says OK to
        ' both boxes.
        Dim texts As List(Of String) = Answering(Sub() Forms.main.btnchange.PerformClick())
        Assert.Equal({"Are you sure you want to Increase the Size for System restore Points?",
                      "Successfully changed the amount of Disk Space to use for System Restore."}, texts)
        Assert.Equal("20", Maximum())
        ' The interval is the fields' sum in seconds: 1 × 86400 + 2 × 3600 + 0 × 60 + 30 = 93630;
        ' the lifetime is 30 days, 2592000 seconds.
        Assert.Equal(93630, Registered("RPGlobalInterval"))
        Assert.Equal(30 * 86400, Registered("RPLifeInterval"))
        Assert.Equal("20", Forms.main.txthiddenspace.Text)
        ' Empty interval and lifetime fields keep the values registered before.
        Forms.main.txtmax.Text = "25"
        Forms.main.txtday.Text = ""
        Forms.main.txtday2.Text = ""
        Answering(Sub() Forms.main.btnchange.PerformClick())
        Assert.Equal(93630, Registered("RPGlobalInterval"))
        Assert.Equal(30 * 86400, Registered("RPLifeInterval"))
    End Sub

    <Fact>
    Public Sub LoweringTheMaximumResizesFromAnotherThread()
        Reset()
        ' Setting 0 first means the 86400 asserted below can only have been written by this
        ' change.
        Register("RPGlobalInterval", 0)
        Forms.main.Show()
        Forms.main.txtmax.Text = "11,5"
        Dim texts As List(Of String) = Answering(Sub()
                                                     Forms.main.btnchange.PerformClick()
                                                     ' The success box can come after the click returns,
                                                     ' so the test pumps until AnsweredTexts, the list
                                                     ' Answering is filling, holds both texts.
                                                     PumpUntil(Function() AnsweredTexts.Count = 2, 10)
                                                 End Sub)
        Assert.Equal({"Are you sure you wish to lower the space used by System Restore? If you choose a value lower than the space already used these Restore Points will be deleted.",
                      "Successfully changed the amount of Disk Space to use for System Restore."}, texts)
        ' The comma typed in the field is written as a dot: 11,5 becomes 11.5.
        Assert.Equal("11.5", Maximum())
        ' The change also registers one day, 86400 seconds, over the 0 set before.
        Assert.Equal(86400, Registered("RPGlobalInterval"))
    End Sub

    <Fact>
    Public Sub SystemDefaultsSetTheFivePercentMaximumAndWindowsIntervals()
        Reset()
        Register("RPGlobalInterval", 0)
        Register("RPLifeInterval", 0)
        Forms.main.Show()
        Dim texts As List(Of String) = Answering(Sub() Forms.main.btndefault.PerformClick())
        ' Only the last box is checked, the success text; any boxes before it are not.
        Assert.Equal("Successfully changed the amount of Disk Space to use for System Restore.", texts.Last())
        ' The maximum written equals txtpercent with its comma turned into a dot.
        Assert.Equal(Forms.main.txtpercent.Text.Replace(",", "."), Maximum())
        Assert.Equal(86400, Registered("RPGlobalInterval"))
        ' Defaults are one day between points and 90 days of lifetime, 90 × 86400 = 7776000
        ' seconds.
        Assert.Equal(7776000, Registered("RPLifeInterval"))
    End Sub

    <Fact>
    Public Sub AnUnchangedMaximumChangesNothing()
        Reset()
        Register("RPGlobalInterval", 0)
        Forms.main.Show()
        Forms.main.txtday.Text = "3"
        ' The maximum stays at the seeded 11.85, so no box appears and the new day value is not
        ' registered either, leaving 0.
        Dim texts As List(Of String) = Answering(Sub() Forms.main.btnchange.PerformClick())
        Assert.Empty(texts)
        Assert.Equal("11.85", Maximum())
        Assert.Equal(0, Registered("RPGlobalInterval"))
    End Sub

    <Fact>
    Public Sub VssadminInAnotherLanguageLeavesTheFieldsEmpty()
        Reset()
        Dim folder As String = Path.Combine(State, "english")
        Directory.CreateDirectory(folder)
        ' A cmd script put first on PATH prints the three space lines in this form; main then
        ' shows three errors and leaves the fields empty.
        File.WriteAllText(Path.Combine(folder, "cmd"), "#!/bin/sh" & vbLf &
            "printf 'Used Shadow Copy Storage space: 1.25 GB (1%%)\r\nAllocated Shadow Copy Storage space: 2.5 GB (1%%)\r\nMaximum Shadow Copy Storage space: 11.85 GB (5%%)\r\n\r\n'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "cmd")).WaitForExit()
        Dim searched As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & searched)
        Try
            Dim texts As List(Of String) = Answering(Sub() Forms.main.Show())
            Assert.Equal({"Error getting information for System Restore Allocated Space",
                          "Error getting information for System Restore Used Space",
                          "Error getting information for System Restore Allocated Maximum Space"}, texts)
        Finally
            Environment.SetEnvironmentVariable("PATH", searched)
        End Try
        Assert.Equal({"", "", ""}, {Forms.main.txtallocated.Text, Forms.main.txtused.Text, Forms.main.txtmax.Text})
    End Sub

    <Fact>
    Public Sub IntervalFieldsKeepDigitsOnlyAndResetOutOfRangeValues()
        Reset()
        Forms.main.Show()
        ' Invoking the protected OnKeyPress raises KeyPress on txtsecond as typing would, so
        ' Handled shows which keys the field refuses.
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Char In {"5"c, ChrW(8), "a"c}
            Dim e As New KeyPressEventArgs(key)
            onKeyPress.Invoke(Forms.main.txtsecond, {e})
            ' A digit and backspace, ChrW(8), pass; only the letter is marked handled and so
            ' dropped.
            Assert.Equal(key = "a"c, e.Handled)
        Next
        Forms.main.txtday.Text = "8"
        Forms.main.txthour.Text = "24"
        Forms.main.txtminute.Text = "60"
        ' Out-of-range values are replaced at once: day 8 becomes 1, while hour 24 and minute 60
        ' become 0.
        Assert.Equal({"1", "0", "0"}, {Forms.main.txtday.Text, Forms.main.txthour.Text, Forms.main.txtminute.Text})
        Forms.main.txtday.Text = "7"
        Forms.main.txthour.Text = "x"
        ' Day 7 is kept, so it lies within range; a non-number in hour becomes 0.
        Assert.Equal({"7", "0"}, {Forms.main.txtday.Text, Forms.main.txthour.Text})
    End Sub
End Class

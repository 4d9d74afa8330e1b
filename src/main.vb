' Manages Windows System Restore from one form: it lists restore points through WMI, creates and
' removes them, rolls the system back to one, and sets the disk space, creation interval and
' lifetime for restore points. On load it fills the restore point list and the drive box, computes
' a 5 percent default size, then runs vssadmin and parses its text through a chain of three
' parsers that fill the allocated, used and maximum size boxes. The maximum is also copied into
' txthiddenspace as the last applied size, and checkfirst compares each new request against it
' before resizing through vssadmin and writing the interval and lifetime to the registry. Creating
' or removing a point clears and rebuilds the list, because ListResPnts only appends rows.
Imports Microsoft.Win32
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Globalization
Public Class main
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled once when the form is created, so drives attached later are not in this array;
    ''' listdrives reads a total size from it.
    ''' </summary>
    Dim alldrives() As DriveInfo = DriveInfo.GetDrives()
    ''' <summary>
    ''' Order matters: the list, the drive box and the parsed vssadmin sizes must exist before any
    ''' button reads them. A failure in one call skips the remaining calls of the first Try and
    ''' shows one generic message.
    ''' </summary>
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call ListResPnts()
            Call getsrm()
            retrieversdata()
        Catch ex As Exception
            MsgBox("Error loading initial settings")
        End Try
        ' About.txt is extracted only when it is missing, so an existing copy is never
        ' overwritten; any failure here is ignored without a message.
        Try
            Dim checker = New FileInfo(Application.StartupPath & "\About.txt")
            If checker.Exists Then
            Else
                SaveToDisk("About.txt", Application.StartupPath & "\About.txt")
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Writes the program's embedded resource resourceName to the file fileName.
    ''' </summary>
    Sub SaveToDisk(ByVal resourceName As String, ByVal fileName As String)
        ' The resource name must match the manifest name exactly. If no resource has that name,
        ' GetManifestResourceStream returns Nothing and CopyTo throws, which the caller swallows.
        ' File.Create replaces any existing file.
        Using input As Stream = GetType(main).Assembly.GetManifestResourceStream(resourceName), output As Stream = File.Create(fileName)
            input.CopyTo(output)
        End Using
    End Sub
    ''' <summary>
    ''' Appends one row per restore point: sequence number, creation date, description and a type
    ''' label. Rows are only added, never removed, so callers clear the list first.
    ''' </summary>
    Public Sub ListResPnts()
        Try
            Dim objRestorePoints As Object
            Dim restorepoint As Object
            objRestorePoints = GetObject("winmgmts:{impersonationLevel=impersonate}!root/default").InstancesOf("SystemRestore")
            For Each restorepoint In objRestorePoints
                ' The row text is the sequence number; btnrmvres and the selection handler read it
                ' back as the point's identity.
                listrespoints.Items.Add(restorepoint.sequencenumber)
                Dim ctime As String = restorepoint.creationtime
                ' creationtime is a WMI datetime string: 14 date digits, a dot, six fraction
                ' digits, a sign, then three digits of offset in minutes. Index 22 is where those
                ' three digits start, so the sign stays in the first 22 characters and only the
                ' digits are parsed here.
                Dim utc_Offset_Minutes As Integer = Math.Abs(Integer.Parse(ctime.Substring(22, 3)))
                ' The "hh\:mm" format turns a minute count into hours and minutes, which is the
                ' form the "zzz" specifier of ParseExact expects.
                Dim strUTCOffset = TimeSpan.FromMinutes(utc_Offset_Minutes).ToString("hh\:mm")
                ' For an offset of "+060", the kept part ends in "+" and the digits give 60
                ' minutes, formatted as "01:00", so the parsed string ends in "+01:00".
                Dim formattedCreationTime = ctime.Substring(0, 22) & strUTCOffset
                Dim createdDate As DateTime = _
                    DateTime.ParseExact(formattedCreationTime, "yyyyMMddHHmmss.ffffffzzz", CultureInfo.InvariantCulture)
                ' Each SubItems.Add targets the row just added, which is always the last row in
                ' the list.
                listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add(createdDate)
                listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add(restorepoint.Description)
                ' Only the type codes listed here get a label; a point with any other code gets no
                ' type column. Code 16 is the type timrres_Tick passes when it creates a point.
                If restorepoint.restorepointtype = "0" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Application Install")
                ElseIf restorepoint.restorepointtype = "1" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Application Uninstall")
                ElseIf restorepoint.restorepointtype = "7" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Checkpoint")
                ElseIf restorepoint.restorepointtype = "10" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Device Driver Install")
                ElseIf restorepoint.restorepointtype = "11" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Application First Run")
                ElseIf restorepoint.restorepointtype = "12" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Modify Settings")
                ElseIf restorepoint.restorepointtype = "13" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Cancelled Operation")
                ElseIf restorepoint.restorepointtype = "14" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Backup Recovery")
                ElseIf restorepoint.restorepointtype = "15" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("System")
                ElseIf restorepoint.restorepointtype = "16" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Manual")
                ElseIf restorepoint.restorepointtype = "17" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Windows Update")
                ElseIf restorepoint.restorepointtype = "18" Then
                    listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Critical Update")
                End If
            Next
            ' With no points, a placeholder row with text "0" is shown, so later code that reads
            ' row text as a number still gets a valid integer.
            If listrespoints.Items.Count = 0 Then
                listrespoints.Items.Add("0")
                listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("There are no Restore Points")
                listrespoints.Items(listrespoints.Items.Count() - 1).SubItems.Add("Click Create to create one")
            End If
            If listrespoints.Items.Count = 0 Then
            Else
                ' The first row is shaded AliceBlue and the last LightGreen; with one row, the
                ' green setting wins because it is applied second.
                listrespoints.Items(0).BackColor = Color.AliceBlue
                listrespoints.Items(listrespoints.Items.Count() - 1).BackColor = Color.LightGreen
            End If
        Catch ex As Exception
            MsgBox("Error retrieving Restore Points.")
        End Try
    End Sub
    ''' <summary>
    ''' Wraps listdrives so that its failures get their own message.
    ''' </summary>
    Public Sub getsrm()
        Try
            Call listdrives()
        Catch ex As Exception
            MsgBox("Error loading drives.")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the drive box with every logical drive and preselects the Windows drive, then stores 5
    ''' percent of a drive's size in txtpercent as the default maximum that defaultsettings applies.
    ''' </summary>
    Public Sub listdrives()
        Try
            Dim strDrive As String
            For Each strDrive In System.Environment.GetLogicalDrives
                cbodrives.Items.Add(strDrive)
            Next
            Dim winDir = System.Environment.GetEnvironmentVariable("windir")
            ' The first character of windir is the system drive letter, so "C:\Windows" gives
            ' "C:\" here and "C" in txtmaindrive. ResizeShadowStorage requires exactly that single
            ' letter.
            cbodrives.SelectedText = winDir(0) & ":\"
            txtmaindrive.Text = winDir(0)
        Catch ex As Exception
            MsgBox("Error retrieving Windows installed drive.")
        End Try
        Try
            Dim total As String
            ' Bytes are divided by 1024 three times to give gigabytes with one decimal.
            total = Format((alldrives(cbodrives.SelectedValue).TotalSize / 1024 / 1024 / 1024), "#.0")
            Dim totals As Integer
            Dim percent As Integer
            ' CInt rounds the formatted gigabytes to a whole number. For example, "476.9" becomes
            ' 477, and 477 / 100 * 5 gives 23.85, shown in txtpercent. Any failure here is ignored
            ' silently and leaves txtpercent unchanged.
            totals = CInt(total)
            percent = 5
            Dim calculated = totals / 100 * percent
            txtpercent.Text = calculated
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only opens the naming form; the point itself is created in timrres_Tick.
    ''' </summary>
    Private Sub btnmkpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmkpoints.Click
        lblwaitres.Visible = False
        nameit.Show()
    End Sub
    ''' <summary>
    ''' Recursively computes Value factorial. The base case sleeps three seconds once per top-level
    ''' call, so each call blocks the calling thread for about three seconds. The callers discard
    ''' the product and use only the pause.
    ''' </summary>
    Function Restoring(ByVal Value As Double) As Double
        If Value = 0 Then
            Threading.Thread.Sleep(3000)
            Return 1
        Else
            ' For whole-number input, Math.Ceiling(Value - 1) is just Value - 1. For example, 3
            ' gives 3 * 2 * 1 * Restoring(0) = 6.
            Return Value * Restoring(Math.Ceiling(Value - 1))
        End If
    End Function
    ''' <summary>
    ''' Runs on each timer tick. It creates one restore point named from nameit.txtname, and every
    ''' path through the Try disables the timer, so it runs once per enable.
    ''' </summary>
    Public Sub timrres_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timrres.Tick
        ' If the WMI class cannot be found, objSRClass is Nothing; the progress steps are skipped
        ' and the CreateRestorePoint call throws into the Catch.
        Dim objSRClass As Object = GetObject("winmgmts:\\.\root\default:Systemrestore")
        Dim created As Boolean = False
        Try
            If objSRClass IsNot Nothing Then
                Me.Text = "Generating Restore Point, Please Wait."
                Restoring(10)
                progress.Value = 33
                Me.Cursor = Cursors.WaitCursor
                Me.Text = "Generating Restore Point, Please Wait.."
                Restoring(20)
                progress.Value = 66
                Me.Cursor = Cursors.WaitCursor
            End If
            ' A result of 0 counts as success; any other value reports a failure.
            Dim intResult As Object = objSRClass.CreateRestorePoint(nameit.txtname.Text, 16, 100)
            If intResult = 0 Then
                Me.Text = "Generating Restore Point, Please Wait..."
                Restoring(30)
                progress.Value = 100
                Me.Text = "Restore Point generated at " & Now.ToShortTimeString()
                created = True
                btnclose.Enabled = True
                Me.Cursor = Cursors.Default
                timrres.Enabled = False
                progress.Value = 0
                progress.Visible = False
            Else
                MsgBox("There was a problem creating a Restore Point. Check your settings and try again")
                btnclose.Enabled = True
                Me.Cursor = Cursors.Default
                timrres.Enabled = False
                progress.Value = 0
                progress.Visible = False
            End If
        Catch ex As Exception
            message.Show()
            Me.Cursor = Cursors.Default
            timrres.Enabled = False
            progress.Value = 0
            progress.Visible = False
        End Try
        ' The list is hidden and cleared before reloading, because ListResPnts only appends rows.
        ' The six-second sleep blocks the form before the new query runs.
        listrespoints.Visible = False
        lblwaitres.Visible = True
        listrespoints.Items.Clear()
        Threading.Thread.Sleep(6000)
        ListResPnts()
        ' The success message waits until the list has been rebuilt, so it appears with the new
        ' point already listed.
        If created Then MsgBox("Successfully created the Restore Point.")
        listrespoints.Visible = True
    End Sub
    Private Sub btnchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchange.Click
        checkfirst()
    End Sub
    ''' <summary>
    ''' Stores the time between automatic restore points as RPGlobalInterval, a DWORD in seconds,
    ''' under HKLM. This needs write access to that key.
    ''' </summary>
    Sub changeintervals()
        Dim registeredinterv As Integer = 0
        Try
            ' Interval in seconds: 1 day, 2 hours, 0 minutes, 30 seconds gives 86400 + 7200 + 0 +
            ' 30 = 93630. If any field fails to convert, nothing is written.
            registeredinterv = (Convert.ToInt32(txtday.Text) * 86400) + (Convert.ToInt32(txthour.Text) * 3600) + (Convert.ToInt32(txtminute.Text) * 60) + Convert.ToInt32(txtsecond.Text)
        Catch ex As Exception
            MessageBox.Show("System Restore Interval could not be changed, check your time settings and try again")
            Exit Sub
        End Try
        Try
            ' OpenSubKey returns Nothing when the key is missing, and the chained SetValue then
            ' throws into the Catch, the same as a denied write.
            Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\SystemRestore", True).SetValue("RPGlobalInterval", registeredinterv, RegistryValueKind.DWord)
        Catch ex As Exception
            MessageBox.Show("System Restore Interval could not be changed")
        End Try
    End Sub
    ''' <summary>
    ''' Stores how long restore points are kept as RPLifeInterval, in seconds, under the same HKLM
    ''' key as the interval.
    ''' </summary>
    Sub changetimetolive()
        Dim registeredinterv As Integer = 0
        Try
            ' Lifetime is days times 86400, so the default 90 becomes 7776000 seconds. If the
            ' field fails to convert, nothing is written; the size applied is still recorded.
            registeredinterv = (Convert.ToInt32(txtday2.Text) * 86400)
        Catch ex As Exception
            MessageBox.Show("System Restore Interval could not be changed, check your time settings and try again")
            txthiddenspace.Text = txtmax.Text
            Exit Sub
        End Try
        Try
            Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\SystemRestore", True).SetValue("RPLifeInterval", registeredinterv, RegistryValueKind.DWord)
        Catch ex As Exception
            MessageBox.Show("System Restore Interval could not be changed")
        End Try
        ' Recording the requested size as the last applied one makes the next checkfirst compare
        ' against it. This happens even if the registry write failed.
        txthiddenspace.Text = txtmax.Text
    End Sub
    ''' <summary>
    ''' Compares the requested maximum with the last applied one. When they are equal, neither
    ''' branch runs, so interval and lifetime edits are not saved either. Text that does not convert
    ''' to Double goes to the Catch.
    ''' </summary>
    Sub checkfirst()
        Try
            Dim newnum As Double = 0
            Dim oldnum As Double = 0
            ' The text is converted to Double with the current culture, so the decimal separator
            ' must match the system settings.
            newnum = txtmax.Text
            oldnum = txthiddenspace.Text
            ' Lowering the size can delete existing points, so the resize runs on a separate
            ' thread while the interval and lifetime are written at once.
            If newnum < oldnum Then
                Dim result As Object = MsgBox("Are you sure you wish to lower the space used by System Restore? If you choose a value lower than the space already used these Restore Points will be deleted.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                If result = vbOK Then
                    Dim MychildThread As New System.Threading.Thread(AddressOf ResizeShadowStorage)
                    MychildThread.Start()
                    changeintervals()
                    changetimetolive()
                ElseIf result = vbCancel Then
                    Exit Sub
                End If
            ElseIf newnum > oldnum Then
                Dim result As Object = MsgBox("Are you sure you want to Increase the Size for System restore Points?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                If result = vbOK Then
                    ResizeShadowStorage()
                    changeintervals()
                    changetimetolive()
                ElseIf result = vbCancel Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox("Error determining disk space for System Restore to set.")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a hidden cmd with redirected input and types one vssadmin resize command into it,
    ''' followed by "exit". The drive letter and size come from txtmaindrive and txtmax.
    ''' </summary>
    Private Sub ResizeShadowStorage()
        Dim changed As Boolean = False
        Try
            Dim objProcess As New Process()
            Dim objProcessStartInfo As New ProcessStartInfo()
            Dim objStreamWriter As StreamWriter
            'Set the Process StartInfo Properties
            objProcessStartInfo.FileName = "cmd"
            objProcessStartInfo.RedirectStandardInput = True
            objProcessStartInfo.RedirectStandardOutput = True
            objProcessStartInfo.CreateNoWindow = True
            objProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            objProcessStartInfo.UseShellExecute = False
            objProcess.StartInfo = objProcessStartInfo
            objProcess.Start()
            objStreamWriter = objProcess.StandardInput
            ' Only a single letter and a plain number with at most one dot or comma decimal part
            ' are written into the command line. For example, "C" and "12,5" give "vssadmin Resize
            ' ShadowStorage /For=C: /On=C: /MaxSize=12,5GB".
            If Regex.IsMatch(txtmaindrive.Text, "^[A-Za-z]$") AndAlso Regex.IsMatch(txtmax.Text, "^[0-9]+([.,][0-9]+)?$") Then
                objStreamWriter.WriteLine("vssadmin Resize ShadowStorage /For=" & txtmaindrive.Text & ": /On=" & txtmaindrive.Text & ": /MaxSize=" & txtmax.Text & "GB")
                ' changed records only that the command was sent; the vssadmin output is not read,
                ' so the message below does not reflect its result.
                changed = True
            Else
                MsgBox("Invalid drive or size for System Restore.")
            End If
            ' Sending "exit" and closing the input lets the hidden cmd end instead of waiting for
            ' more input.
            objStreamWriter.WriteLine("exit")
            objStreamWriter.Close()
        Catch ex As Exception
            MsgBox("Error retrieving System Restore Disk Information.")
        End Try
        Threading.Thread.Sleep(1000)
        If changed Then MsgBox("Successfully changed the amount of Disk Space to use for System Restore.")
    End Sub
    Private Sub btnabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabout.Click
        about.Show()
    End Sub
    ''' <summary>
    ''' Declares the srclient.dll entry that removes a restore point by sequence number. The caller
    ''' ignores the returned status.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("Srclient.dll")> _
    Public Shared Function SRRemoveRestorePoint(ByVal index As Integer) As Integer
    End Function
    Private Sub btnrmvres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrmvres.Click
        If listrespoints.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' The sequence number is read from the selected row's text; on the placeholder row this is
        ' 0.
        Dim sequenceNumber = CInt(listrespoints.SelectedItems(0).Text)
        SRRemoveRestorePoint(sequenceNumber)
        ' The list is cleared before reloading for the same reason as after creation: ListResPnts
        ' only appends.
        listrespoints.Items.Clear()
        ListResPnts()
    End Sub
    Private Sub btnrespoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrespoints.Click
        Dim ret As Object
        Dim objSRClass As Object
        Try
            If MessageBox.Show("Are you sure you want to Restore your System to the selected time?", "Save", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim i As Integer
                ' lblrespoints holds the sequence number set on selection. Until a row is chosen
                ' it keeps its designer text, CInt fails, and the Catch ends the handler
                ' without restoring.
                i = CInt(lblrespoints.Text)
                ' Restore takes the sequence number of the point to return to.
                objSRClass = GetObject("winmgmts:\\.\root\Default:SystemRestore")
                ret = objSRClass.Restore(i)
                ' Restore only schedules the rollback; it takes effect on the restart, which
                ' starts with zero delay. Any result but 0 means nothing was scheduled.
                If ret = 0 Then
                    Process.Start("shutdown", "-r -t 00")
                Else
                    MsgBox("The System could not be restored to the selected Restore Point.")
                End If
            End If
        Catch ex As Exception
            MsgBox("The System could not be restored to the selected Restore Point.")
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the day count between 0 and 7. Empty text counts as 0 and is left as typed; any other
    ''' value, or text that does not convert, becomes "1". Setting Text here raises the event again,
    ''' and the new value then passes.
    ''' </summary>
    Private Sub txtday_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtday.TextChanged
        Dim intday As Integer = 0
        Try
            If txtday.Text <> "" Then
                intday = Convert.ToInt32(txtday.Text)
            End If
            If intday < 0 OrElse intday > 7 Then
                txtday.Text = "1"
            End If
        Catch ex As Exception
            txtday.Text = "1"
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the hour between 0 and 23; anything else, or text that does not convert, becomes "0".
    ''' Empty text is allowed.
    ''' </summary>
    Private Sub txthour_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthour.TextChanged
        Dim inthour As Integer = 0
        Try
            If txthour.Text <> "" Then
                inthour = Convert.ToInt32(txthour.Text)
            End If
            If inthour < 0 OrElse inthour > 23 Then
                txthour.Text = "0"
            End If
        Catch ex As Exception
            txthour.Text = "0"
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the minute between 0 and 59 under the same rules as the hour box.
    ''' </summary>
    Private Sub txtminute_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtminute.TextChanged
        Dim intminute As Integer = 0

        Try
            If txtminute.Text <> "" Then
                intminute = Convert.ToInt32(txtminute.Text)
            End If

            If intminute < 0 OrElse intminute > 59 Then
                txtminute.Text = "0"
            End If

        Catch ex As Exception
            txtminute.Text = "0"
        End Try
    End Sub
    ''' <summary>
    ''' Returns True to swallow a key. Only character codes 48 to 57 (the digits 0 to 9) and 8
    ''' (backspace) get through. VB evaluates And before Or here.
    ''' </summary>
    Private Function TrapKey(ByVal KCode As Integer) As Boolean
        If (KCode >= 48 And KCode <= 57 Or KCode = 8) Then
            TrapKey = False
        Else
            TrapKey = True
        End If
    End Function
    ''' <summary>
    ''' Setting Handled to True drops the keystroke, so these boxes accept only digits and
    ''' backspace.
    ''' </summary>
    Private Sub txtday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtday.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    Private Sub txthour_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txthour.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    Private Sub txtminute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtminute.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    Private Sub txtsecond_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsecond.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    Private Sub txtpercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    ''' <summary>
    ''' Opens the donation page in the default browser.
    ''' </summary>
    Private Sub picdonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picdonate.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate@developer.example&item_name=Image//www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donate@developer.example&item_name=System Restore Manager Donation page    Thank You for your Contribution&&no_shipping=0&no_note=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
    End Sub
    ''' <summary>
    ''' Opens the publisher's website in the default browser.
    ''' </summary>
    Private Sub piclogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles piclogo.Click
        Process.Start("http://www.publisher-site.example/")
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Application.Exit()
    End Sub

    Private Sub btndefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndefault.Click
        Call defaultsettings()
    End Sub
    ''' <summary>
    ''' After confirmation, fills the boxes with defaults: a 1-day interval, a 90-day lifetime and
    ''' the 5 percent size from txtpercent. It then resizes and writes the registry directly,
    ''' without the checkfirst comparison.
    ''' </summary>
    Sub defaultsettings()
        Try
            Dim result As Object = MsgBox("Are you sure you want to Apply Defaults? If the Default space to use for System Restore is lower than the current size then Restore Points will be deleted.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
            If result = vbOK Then
                ' Each assignment to a time box runs its TextChanged check, which may replace the
                ' value before changeintervals reads it.
                txtday.Text = "1'"
                txthour.Text = "00"
                txtminute.Text = "00"
                txtsecond.Text = "00"
                txtday2.Text = "90"
                txtmax.Text = txtpercent.Text
                ' Setting the last applied size equal to the new maximum means a later checkfirst
                ' sees no change until the user edits txtmax.
                txthiddenspace.Text = txtpercent.Text
                Threading.Thread.Sleep(1000)
                ResizeShadowStorage()
                changeintervals()
                changetimetolive()
            ElseIf result = vbCancel Then
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error setting System Defaults.")
        End Try
    End Sub
    ''' <summary>
    ''' Captures the text of "vssadmin list shadowstorage" into txtinformation, then starts the
    ''' parser chain: initialsizers, spaceusedrs, maxsizers. The chain runs even if the capture
    ''' failed, and then parses whatever txtinformation already held.
    ''' </summary>
    Sub retrieversdata()
        Try
            Dim output As String = ""
            Dim proc As New Process()
            proc.StartInfo.FileName = "cmd"
            proc.StartInfo.Arguments = "/k vssadmin list shadowstorage"
            proc.StartInfo.UseShellExecute = False
            proc.StartInfo.RedirectStandardOutput = True
            proc.StartInfo.RedirectStandardInput = True
            proc.StartInfo.CreateNoWindow = True
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            proc.Start()
            ' /k keeps cmd reading input after vssadmin; closing its input ends it there.
            proc.StandardInput.Close()
            ' Output is read to the end before WaitForExit, so a full output pipe cannot stall the
            ' process.
            output = proc.StandardOutput.ReadToEnd
            proc.WaitForExit()
            Me.txtinformation.Text = output
        Catch ex As Exception
            MsgBox("There was an error gathering information for Restore Point Disk Space Usage")
        End Try
        initialsizers()
    End Sub
    ''' <summary>
    ''' Reads the allocated size. It takes the text after the label, normalises line endings to LF
    ''' and keeps what comes before " GB " on the first line. For example, "3,21 GB (1%)" gives
    ''' "3,21".
    ''' </summary>
    Sub initialsizers()
        Dim stringall As String = txtinformation.Text
        ' The split key is the German vssadmin label. With output in any other language sections
        ' has one element, sections(1) throws, and the Catch shows the message.
        Dim sections() As String = Regex.Split(stringall, "Zugewiesener Schattenkopie-Speicherbereich: ")
        Try
            ' The second Replace turns the LF CR pairs that may remain into single LFs before the
            ' split.
            Dim stringResult As String = sections(1).Replace(vbCrLf, vbLf).Replace(vbLf & vbCr, vbLf)
            Dim lines() As String = stringResult.Split(vbLf)
            ' number is never assigned, so it stays 0 and lines(0) is the rest of the label's own
            ' line. More than four lines must follow the label, or nothing is set.
            Dim number As Integer
            If lines.Length() > 4 Then
                If number <= lines.Length AndAlso number >= 0 Then
                    Dim sizeLine As String = lines(number)
                    Dim sizeParts() As String = Regex.Split(sizeLine, " GB ")
                    ' If the size is not given in GB, " GB " is not found and the whole line is
                    ' kept.
                    txtallocated.Text = sizeParts(0)
                Else
                    MsgBox("Error getting information for System Restore Allocated Space")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error getting information for System Restore Allocated Space")
        End Try
        spaceusedrs()
    End Sub
    ''' <summary>
    ''' Reads the used size in the same way as initialsizers, with the "used" label, and puts it in
    ''' txtused.
    ''' </summary>
    Sub spaceusedrs()
        Dim stringall As String = txtinformation.Text
        Dim sections() As String = Regex.Split(stringall, "Verwendeter Schattenkopie-Speicherbereich: ")
        Try
            Dim stringResult As String = sections(1).Replace(vbCrLf, vbLf).Replace(vbLf & vbCr, vbLf)
            Dim lines() As String = stringResult.Split(vbLf)
            Dim number As Integer
            If lines.Length() > 4 Then
                If number <= lines.Length AndAlso number >= 0 Then
                    Dim sizeLine As String = lines(number)
                    Dim sizeParts() As String = Regex.Split(sizeLine, " GB ")
                    txtused.Text = sizeParts(0)
                Else
                    MsgBox("Error getting information for System Restore Used Space")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error getting information for System Restore Used Space")
        End Try
        maxsizers()
    End Sub
    ''' <summary>
    ''' Reads the maximum size in the same way, requiring more than three following lines.
    ''' </summary>
    Sub maxsizers()
        Dim stringall As String = txtinformation.Text
        Dim sections() As String = Regex.Split(stringall, "Max. Schattenkopie-Speicherbereich: ")
        Try
            Dim stringResult As String = sections(1).Replace(vbCrLf, vbLf).Replace(vbLf & vbCr, vbLf)
            Dim lines() As String = stringResult.Split(vbLf)
            Dim number As Integer
            If lines.Length() > 3 Then
                If number <= lines.Length AndAlso number >= 0 Then
                    Dim sizeLine As String = lines(number)
                    Dim sizeParts() As String = Regex.Split(sizeLine, " GB ")
                    txtmax.Text = sizeParts(0)
                    ' The parsed maximum also becomes the last applied size that checkfirst
                    ' compares txtmax against.
                    txthiddenspace.Text = sizeParts(0)
                Else
                    MsgBox("Error getting information for System Restore Maximum Space")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error getting information for System Restore Allocated Maximum Space")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the selected row's sequence number into lblrespoints, which btnrespoints reads. The
    ''' copy sits inside the loop, so it happens only when WMI returns at least one restore point,
    ''' and it repeats the same assignment once per point.
    ''' </summary>
    Private Sub listrespoints_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listrespoints.SelectedIndexChanged
        Dim objRestorePoints As Object
        Dim restorepoint As Object
        objRestorePoints = GetObject("winmgmts:root/default").InstancesOf("SystemRestore")
        For Each restorepoint In objRestorePoints
            If listrespoints.SelectedItems.Count > 0 Then
                lblrespoints.Text = listrespoints.SelectedItems(0).Text
            End If
        Next
    End Sub
End Class

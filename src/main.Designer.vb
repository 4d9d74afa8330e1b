<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.listrespoints = New System.Windows.Forms.ListView()
        Me.clmsequence = New System.Windows.Forms.ColumnHeader()
        Me.clmdate = New System.Windows.Forms.ColumnHeader()
        Me.clmdescription = New System.Windows.Forms.ColumnHeader()
        Me.clmtype = New System.Windows.Forms.ColumnHeader()
        Me.progress = New System.Windows.Forms.ProgressBar()
        Me.btnabout = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnrespoints = New System.Windows.Forms.Button()
        Me.btnrmvres = New System.Windows.Forms.Button()
        Me.btnmkpoints = New System.Windows.Forms.Button()
        Me.btnchange = New System.Windows.Forms.Button()
        Me.lblnote = New System.Windows.Forms.Label()
        Me.grpspace = New System.Windows.Forms.GroupBox()
        Me.txtallocated = New System.Windows.Forms.TextBox()
        Me.cbodrives = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtused = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbldrive = New System.Windows.Forms.Label()
        Me.grpinterval = New System.Windows.Forms.GroupBox()
        Me.txthour = New System.Windows.Forms.TextBox()
        Me.txtsecond = New System.Windows.Forms.TextBox()
        Me.lblsec = New System.Windows.Forms.Label()
        Me.lblmin = New System.Windows.Forms.Label()
        Me.lblhour = New System.Windows.Forms.Label()
        Me.lblday = New System.Windows.Forms.Label()
        Me.txtday = New System.Windows.Forms.TextBox()
        Me.txtminute = New System.Windows.Forms.TextBox()
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.picicon = New System.Windows.Forms.PictureBox()
        Me.picdonate = New System.Windows.Forms.PictureBox()
        Me.pnlborder = New System.Windows.Forms.Panel()
        Me.lblauthor = New System.Windows.Forms.Label()
        Me.btndefault = New System.Windows.Forms.Button()
        Me.timrres = New System.Windows.Forms.Timer(Me.components)
        Me.srmtips = New System.Windows.Forms.ToolTip(Me.components)
        Me.grptimetolive = New System.Windows.Forms.GroupBox()
        Me.txtday2 = New System.Windows.Forms.TextBox()
        Me.lblday2 = New System.Windows.Forms.Label()
        Me.lblrespoints = New System.Windows.Forms.Label()
        Me.txtinformation = New System.Windows.Forms.TextBox()
        Me.txthiddenspace = New System.Windows.Forms.TextBox()
        Me.txtmaindrive = New System.Windows.Forms.TextBox()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.txtpercent = New System.Windows.Forms.TextBox()
        Me.lblwaitres = New System.Windows.Forms.Label()
        Me.grpspace.SuspendLayout()
        Me.grpinterval.SuspendLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picicon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlborder.SuspendLayout()
        Me.grptimetolive.SuspendLayout()
        Me.SuspendLayout()
        Me.listrespoints.AllowColumnReorder = True
        Me.listrespoints.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmsequence, Me.clmdate, Me.clmdescription, Me.clmtype})
        Me.listrespoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listrespoints.FullRowSelect = True
        Me.listrespoints.GridLines = True
        Me.listrespoints.HideSelection = False
        Me.listrespoints.Location = New System.Drawing.Point(5, 3)
        Me.listrespoints.Name = "listrespoints"
        Me.listrespoints.Size = New System.Drawing.Size(471, 419)
        Me.listrespoints.TabIndex = 5
        Me.listrespoints.UseCompatibleStateImageBehavior = False
        Me.listrespoints.View = System.Windows.Forms.View.Details
        Me.clmsequence.Text = "Sequence"
        Me.clmsequence.Width = 0
        Me.clmdate.Text = "Date and Time"
        Me.clmdate.Width = 146
        Me.clmdescription.Text = "Description"
        Me.clmdescription.Width = 188
        Me.clmtype.Text = "Type of Restore Point"
        Me.clmtype.Width = 116
        Me.progress.Location = New System.Drawing.Point(5, 404)
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(470, 18)
        Me.progress.TabIndex = 35
        Me.progress.Visible = False
        Me.btnabout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnabout.Location = New System.Drawing.Point(405, 446)
        Me.btnabout.Name = "btnabout"
        Me.btnabout.Size = New System.Drawing.Size(92, 40)
        Me.btnabout.TabIndex = 40
        Me.btnabout.Text = "About"
        Me.btnabout.UseVisualStyleBackColor = True
        Me.btnclose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclose.Location = New System.Drawing.Point(638, 502)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(92, 40)
        Me.btnclose.TabIndex = 39
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        Me.btnrespoints.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrespoints.Location = New System.Drawing.Point(209, 446)
        Me.btnrespoints.Name = "btnrespoints"
        Me.btnrespoints.Size = New System.Drawing.Size(108, 40)
        Me.btnrespoints.TabIndex = 38
        Me.btnrespoints.Text = "Restore System to Selected"
        Me.btnrespoints.UseVisualStyleBackColor = True
        Me.btnrmvres.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrmvres.Location = New System.Drawing.Point(111, 446)
        Me.btnrmvres.Name = "btnrmvres"
        Me.btnrmvres.Size = New System.Drawing.Size(92, 40)
        Me.btnrmvres.TabIndex = 37
        Me.btnrmvres.Text = "Delete Selected"
        Me.btnrmvres.UseVisualStyleBackColor = True
        Me.btnmkpoints.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmkpoints.Location = New System.Drawing.Point(13, 446)
        Me.btnmkpoints.Name = "btnmkpoints"
        Me.btnmkpoints.Size = New System.Drawing.Size(92, 40)
        Me.btnmkpoints.TabIndex = 36
        Me.btnmkpoints.Text = "Create Point"
        Me.btnmkpoints.UseVisualStyleBackColor = True
        Me.btnchange.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnchange.Location = New System.Drawing.Point(627, 308)
        Me.btnchange.Name = "btnchange"
        Me.btnchange.Size = New System.Drawing.Size(105, 40)
        Me.btnchange.TabIndex = 41
        Me.btnchange.Text = "Apply Changes"
        Me.btnchange.UseVisualStyleBackColor = True
        Me.lblnote.BackColor = System.Drawing.Color.Transparent
        Me.lblnote.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnote.Location = New System.Drawing.Point(16, 546)
        Me.lblnote.Name = "lblnote"
        Me.lblnote.Size = New System.Drawing.Size(441, 15)
        Me.lblnote.TabIndex = 42
        Me.lblnote.Text = "*Donations go to further my projects and are not affiliated with Contoso Hub"
        Me.grpspace.Controls.Add(Me.txtallocated)
        Me.grpspace.Controls.Add(Me.cbodrives)
        Me.grpspace.Controls.Add(Me.Label5)
        Me.grpspace.Controls.Add(Me.txtmax)
        Me.grpspace.Controls.Add(Me.Label6)
        Me.grpspace.Controls.Add(Me.Label1)
        Me.grpspace.Controls.Add(Me.Label4)
        Me.grpspace.Controls.Add(Me.txtused)
        Me.grpspace.Controls.Add(Me.Label3)
        Me.grpspace.Controls.Add(Me.Label2)
        Me.grpspace.Controls.Add(Me.lbldrive)
        Me.grpspace.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpspace.Location = New System.Drawing.Point(502, 11)
        Me.grpspace.Name = "grpspace"
        Me.grpspace.Size = New System.Drawing.Size(230, 134)
        Me.grpspace.TabIndex = 43
        Me.grpspace.TabStop = False
        Me.grpspace.Text = "Disk Space to use for System Restore"
        Me.txtallocated.BackColor = System.Drawing.Color.White
        Me.txtallocated.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtallocated.Enabled = False
        Me.txtallocated.Location = New System.Drawing.Point(150, 20)
        Me.txtallocated.MaxLength = 100
        Me.txtallocated.Name = "txtallocated"
        Me.txtallocated.Size = New System.Drawing.Size(54, 21)
        Me.txtallocated.TabIndex = 59
        Me.cbodrives.FormattingEnabled = True
        Me.cbodrives.Location = New System.Drawing.Point(150, 100)
        Me.cbodrives.Name = "cbodrives"
        Me.cbodrives.Size = New System.Drawing.Size(54, 23)
        Me.cbodrives.TabIndex = 28
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "GB"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtmax.Location = New System.Drawing.Point(149, 72)
        Me.txtmax.MaxLength = 13
        Me.txtmax.Name = "txtmax"
        Me.txtmax.Size = New System.Drawing.Size(54, 21)
        Me.txtmax.TabIndex = 36
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 15)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Maximum Space to Use:"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(204, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 15)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "GB"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 15)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "GB"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtused.BackColor = System.Drawing.Color.White
        Me.txtused.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtused.Enabled = False
        Me.txtused.Location = New System.Drawing.Point(149, 46)
        Me.txtused.MaxLength = 100
        Me.txtused.Name = "txtused"
        Me.txtused.Size = New System.Drawing.Size(54, 21)
        Me.txtused.TabIndex = 31
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(72, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Space Used:"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 15)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Allocated Disk Space:"
        Me.lbldrive.AutoSize = True
        Me.lbldrive.BackColor = System.Drawing.Color.Transparent
        Me.lbldrive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldrive.Location = New System.Drawing.Point(44, 103)
        Me.lbldrive.Name = "lbldrive"
        Me.lbldrive.Size = New System.Drawing.Size(107, 15)
        Me.lbldrive.TabIndex = 27
        Me.lbldrive.Text = "Select Fixed Drive:"
        Me.grpinterval.Controls.Add(Me.txthour)
        Me.grpinterval.Controls.Add(Me.txtsecond)
        Me.grpinterval.Controls.Add(Me.lblsec)
        Me.grpinterval.Controls.Add(Me.lblmin)
        Me.grpinterval.Controls.Add(Me.lblhour)
        Me.grpinterval.Controls.Add(Me.lblday)
        Me.grpinterval.Controls.Add(Me.txtday)
        Me.grpinterval.Controls.Add(Me.txtminute)
        Me.grpinterval.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpinterval.Location = New System.Drawing.Point(502, 155)
        Me.grpinterval.Name = "grpinterval"
        Me.grpinterval.Size = New System.Drawing.Size(230, 79)
        Me.grpinterval.TabIndex = 44
        Me.grpinterval.TabStop = False
        Me.grpinterval.Text = "Restore Point Interval"
        Me.txthour.Location = New System.Drawing.Point(151, 21)
        Me.txthour.MaxLength = 2
        Me.txthour.Name = "txthour"
        Me.txthour.Size = New System.Drawing.Size(51, 21)
        Me.txthour.TabIndex = 35
        Me.txthour.Text = "00"
        Me.txtsecond.Location = New System.Drawing.Point(151, 49)
        Me.txtsecond.MaxLength = 2
        Me.txtsecond.Name = "txtsecond"
        Me.txtsecond.Size = New System.Drawing.Size(51, 21)
        Me.txtsecond.TabIndex = 36
        Me.txtsecond.Text = "00"
        Me.lblsec.AutoSize = True
        Me.lblsec.BackColor = System.Drawing.Color.Transparent
        Me.lblsec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsec.Location = New System.Drawing.Point(111, 52)
        Me.lblsec.Name = "lblsec"
        Me.lblsec.Size = New System.Drawing.Size(41, 15)
        Me.lblsec.TabIndex = 40
        Me.lblsec.Text = "Sec\s:"
        Me.lblmin.AutoSize = True
        Me.lblmin.BackColor = System.Drawing.Color.Transparent
        Me.lblmin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmin.Location = New System.Drawing.Point(7, 52)
        Me.lblmin.Name = "lblmin"
        Me.lblmin.Size = New System.Drawing.Size(39, 15)
        Me.lblmin.TabIndex = 39
        Me.lblmin.Text = "Min\s:"
        Me.lblhour.AutoSize = True
        Me.lblhour.BackColor = System.Drawing.Color.Transparent
        Me.lblhour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhour.Location = New System.Drawing.Point(105, 24)
        Me.lblhour.Name = "lblhour"
        Me.lblhour.Size = New System.Drawing.Size(47, 15)
        Me.lblhour.TabIndex = 38
        Me.lblhour.Text = "Hour\s:"
        Me.lblday.AutoSize = True
        Me.lblday.BackColor = System.Drawing.Color.Transparent
        Me.lblday.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblday.Location = New System.Drawing.Point(8, 25)
        Me.lblday.Name = "lblday"
        Me.lblday.Size = New System.Drawing.Size(41, 15)
        Me.lblday.TabIndex = 37
        Me.lblday.Text = "Day\s:"
        Me.txtday.Location = New System.Drawing.Point(50, 22)
        Me.txtday.MaxLength = 3
        Me.txtday.Name = "txtday"
        Me.txtday.Size = New System.Drawing.Size(51, 21)
        Me.txtday.TabIndex = 34
        Me.txtday.Text = "1"
        Me.txtminute.Location = New System.Drawing.Point(49, 49)
        Me.txtminute.MaxLength = 2
        Me.txtminute.Name = "txtminute"
        Me.txtminute.Size = New System.Drawing.Size(51, 21)
        Me.txtminute.TabIndex = 33
        Me.txtminute.Text = "00"
        Me.piclogo.BackgroundImage = My.Resources.Resources.srm
        Me.piclogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.piclogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.piclogo.Location = New System.Drawing.Point(13, 479)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(611, 77)
        Me.piclogo.TabIndex = 47
        Me.piclogo.TabStop = False
        Me.picicon.BackgroundImage = My.Resources.Resources.srmlogo
        Me.picicon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picicon.Location = New System.Drawing.Point(565, 360)
        Me.picicon.Name = "picicon"
        Me.picicon.Size = New System.Drawing.Size(124, 124)
        Me.picicon.TabIndex = 46
        Me.picicon.TabStop = False
        Me.picdonate.BackgroundImage = My.Resources.Resources.donatebutton
        Me.picdonate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picdonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picdonate.Location = New System.Drawing.Point(323, 446)
        Me.picdonate.Name = "picdonate"
        Me.picdonate.Size = New System.Drawing.Size(76, 40)
        Me.picdonate.TabIndex = 45
        Me.picdonate.TabStop = False
        Me.pnlborder.BackColor = System.Drawing.SystemColors.Menu
        Me.pnlborder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlborder.Controls.Add(Me.progress)
        Me.pnlborder.Controls.Add(Me.listrespoints)
        Me.pnlborder.Controls.Add(Me.lblwaitres)
        Me.pnlborder.Location = New System.Drawing.Point(13, 11)
        Me.pnlborder.Name = "pnlborder"
        Me.pnlborder.Size = New System.Drawing.Size(483, 429)
        Me.pnlborder.TabIndex = 48
        Me.lblauthor.BackColor = System.Drawing.Color.Transparent
        Me.lblauthor.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblauthor.Location = New System.Drawing.Point(463, 546)
        Me.lblauthor.Name = "lblauthor"
        Me.lblauthor.Size = New System.Drawing.Size(161, 15)
        Me.lblauthor.TabIndex = 49
        Me.lblauthor.Text = "Created By: Sam Carter"
        Me.btndefault.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndefault.Location = New System.Drawing.Point(503, 308)
        Me.btndefault.Name = "btndefault"
        Me.btndefault.Size = New System.Drawing.Size(105, 40)
        Me.btndefault.TabIndex = 50
        Me.btndefault.Text = "System Defaults"
        Me.btndefault.UseVisualStyleBackColor = True
        Me.srmtips.IsBalloon = True
        Me.grptimetolive.Controls.Add(Me.txtday2)
        Me.grptimetolive.Controls.Add(Me.lblday2)
        Me.grptimetolive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grptimetolive.Location = New System.Drawing.Point(502, 245)
        Me.grptimetolive.Name = "grptimetolive"
        Me.grptimetolive.Size = New System.Drawing.Size(230, 53)
        Me.grptimetolive.TabIndex = 55
        Me.grptimetolive.TabStop = False
        Me.grptimetolive.Text = "Restore Point Time to Live"
        Me.txtday2.Location = New System.Drawing.Point(150, 19)
        Me.txtday2.MaxLength = 3
        Me.txtday2.Name = "txtday2"
        Me.txtday2.Size = New System.Drawing.Size(51, 21)
        Me.txtday2.TabIndex = 34
        Me.txtday2.Text = "90"
        Me.lblday2.AutoSize = True
        Me.lblday2.BackColor = System.Drawing.Color.Transparent
        Me.lblday2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblday2.Location = New System.Drawing.Point(110, 22)
        Me.lblday2.Name = "lblday2"
        Me.lblday2.Size = New System.Drawing.Size(41, 15)
        Me.lblday2.TabIndex = 37
        Me.lblday2.Text = "Day\s:"
        Me.lblrespoints.AutoSize = True
        Me.lblrespoints.Location = New System.Drawing.Point(775, 39)
        Me.lblrespoints.Name = "lblrespoints"
        Me.lblrespoints.Size = New System.Drawing.Size(39, 13)
        Me.lblrespoints.TabIndex = 56
        Me.lblrespoints.Text = "Label1"
        Me.txtinformation.Location = New System.Drawing.Point(775, 15)
        Me.txtinformation.MaxLength = 13
        Me.txtinformation.Multiline = True
        Me.txtinformation.Name = "txtinformation"
        Me.txtinformation.Size = New System.Drawing.Size(39, 20)
        Me.txtinformation.TabIndex = 57
        Me.txtinformation.Visible = False
        Me.txthiddenspace.Location = New System.Drawing.Point(775, 58)
        Me.txthiddenspace.MaxLength = 13
        Me.txthiddenspace.Multiline = True
        Me.txthiddenspace.Name = "txthiddenspace"
        Me.txthiddenspace.Size = New System.Drawing.Size(39, 20)
        Me.txthiddenspace.TabIndex = 58
        Me.txtmaindrive.Location = New System.Drawing.Point(775, 86)
        Me.txtmaindrive.MaxLength = 13
        Me.txtmaindrive.Multiline = True
        Me.txtmaindrive.Name = "txtmaindrive"
        Me.txtmaindrive.Size = New System.Drawing.Size(39, 20)
        Me.txtmaindrive.TabIndex = 59
        Me.txtamount.Location = New System.Drawing.Point(775, 114)
        Me.txtamount.MaxLength = 13
        Me.txtamount.Multiline = True
        Me.txtamount.Name = "txtamount"
        Me.txtamount.Size = New System.Drawing.Size(87, 20)
        Me.txtamount.TabIndex = 60
        Me.txtpercent.Location = New System.Drawing.Point(775, 155)
        Me.txtpercent.MaxLength = 13
        Me.txtpercent.Multiline = True
        Me.txtpercent.Name = "txtpercent"
        Me.txtpercent.Size = New System.Drawing.Size(87, 20)
        Me.txtpercent.TabIndex = 61
        Me.lblwaitres.AutoSize = True
        Me.lblwaitres.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblwaitres.Location = New System.Drawing.Point(63, 200)
        Me.lblwaitres.Name = "lblwaitres"
        Me.lblwaitres.Size = New System.Drawing.Size(322, 22)
        Me.lblwaitres.TabIndex = 36
        Me.lblwaitres.Text = "List is being Refreshed, Please Wait."
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(745, 568)
        Me.Controls.Add(Me.txtpercent)
        Me.Controls.Add(Me.txtamount)
        Me.Controls.Add(Me.txtmaindrive)
        Me.Controls.Add(Me.txthiddenspace)
        Me.Controls.Add(Me.txtinformation)
        Me.Controls.Add(Me.lblrespoints)
        Me.Controls.Add(Me.grptimetolive)
        Me.Controls.Add(Me.picdonate)
        Me.Controls.Add(Me.btnmkpoints)
        Me.Controls.Add(Me.btnrmvres)
        Me.Controls.Add(Me.btnrespoints)
        Me.Controls.Add(Me.btndefault)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnabout)
        Me.Controls.Add(Me.lblauthor)
        Me.Controls.Add(Me.pnlborder)
        Me.Controls.Add(Me.lblnote)
        Me.Controls.Add(Me.piclogo)
        Me.Controls.Add(Me.grpinterval)
        Me.Controls.Add(Me.btnchange)
        Me.Controls.Add(Me.picicon)
        Me.Controls.Add(Me.grpspace)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Restore Manager v2"
        Me.grpspace.ResumeLayout(False)
        Me.grpspace.PerformLayout()
        Me.grpinterval.ResumeLayout(False)
        Me.grpinterval.PerformLayout()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picicon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picdonate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlborder.ResumeLayout(False)
        Me.pnlborder.PerformLayout()
        Me.grptimetolive.ResumeLayout(False)
        Me.grptimetolive.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents listrespoints As System.Windows.Forms.ListView
    Friend WithEvents clmsequence As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmdate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmdescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmtype As System.Windows.Forms.ColumnHeader
    Friend WithEvents progress As System.Windows.Forms.ProgressBar
    Friend WithEvents btnabout As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnrespoints As System.Windows.Forms.Button
    Friend WithEvents btnrmvres As System.Windows.Forms.Button
    Friend WithEvents btnmkpoints As System.Windows.Forms.Button
    Friend WithEvents btnchange As System.Windows.Forms.Button
    Friend WithEvents lblnote As System.Windows.Forms.Label
    Friend WithEvents grpspace As System.Windows.Forms.GroupBox
    Friend WithEvents grpinterval As System.Windows.Forms.GroupBox
    Friend WithEvents picdonate As System.Windows.Forms.PictureBox
    Friend WithEvents picicon As System.Windows.Forms.PictureBox
    Friend WithEvents piclogo As System.Windows.Forms.PictureBox
    Friend WithEvents pnlborder As System.Windows.Forms.Panel
    Friend WithEvents lblauthor As System.Windows.Forms.Label
    Friend WithEvents lbldrive As System.Windows.Forms.Label
    Friend WithEvents cbodrives As System.Windows.Forms.ComboBox
    Friend WithEvents lblsec As System.Windows.Forms.Label
    Friend WithEvents lblmin As System.Windows.Forms.Label
    Friend WithEvents lblhour As System.Windows.Forms.Label
    Friend WithEvents lblday As System.Windows.Forms.Label
    Friend WithEvents txtsecond As System.Windows.Forms.TextBox
    Friend WithEvents txthour As System.Windows.Forms.TextBox
    Friend WithEvents txtday As System.Windows.Forms.TextBox
    Friend WithEvents txtminute As System.Windows.Forms.TextBox
    Friend WithEvents btndefault As System.Windows.Forms.Button
    Friend WithEvents timrres As System.Windows.Forms.Timer
    Friend WithEvents srmtips As System.Windows.Forms.ToolTip
    Friend WithEvents grptimetolive As System.Windows.Forms.GroupBox
    Friend WithEvents lblday2 As System.Windows.Forms.Label
    Friend WithEvents txtday2 As System.Windows.Forms.TextBox
    Friend WithEvents lblrespoints As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmax As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtused As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtinformation As System.Windows.Forms.TextBox
    Friend WithEvents txtallocated As System.Windows.Forms.TextBox
    Friend WithEvents txthiddenspace As System.Windows.Forms.TextBox
    Friend WithEvents txtmaindrive As System.Windows.Forms.TextBox
    Friend WithEvents txtamount As System.Windows.Forms.TextBox
    Friend WithEvents txtpercent As System.Windows.Forms.TextBox
    Friend WithEvents lblwaitres As System.Windows.Forms.Label

End Class

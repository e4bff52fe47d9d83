<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ConnectButton = New System.Windows.Forms.Button()
        Me.KillProcesses = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BackupApps = New System.Windows.Forms.Button()
        Me.WipeDevice = New System.Windows.Forms.Button()
        Me.LoadOS = New System.Windows.Forms.Button()
        Me.RestoreApps = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ReadSystem = New System.Windows.Forms.Button()
        Me.InstallCODs = New System.Windows.Forms.Button()
        Me.SaveCODs = New System.Windows.Forms.Button()
        Me.RemoveCODs = New System.Windows.Forms.Button()
        Me.InstallJADButton = New System.Windows.Forms.Button()
        Me.JADMaker = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Screenshot = New System.Windows.Forms.Button()
        Me.DumpPhone = New System.Windows.Forms.Button()
        Me.ReadEventLog = New System.Windows.Forms.Button()
        Me.ClearEventLog = New System.Windows.Forms.Button()
        Me.FactoryReset = New System.Windows.Forms.Button()
        Me.UpdateCheck = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ReadSysBox = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.EventLogBox = New System.Windows.Forms.TextBox()
        Me.Compact = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SaveButtonEventLog = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.JadMakerBox = New System.Windows.Forms.ListBox()
        Me.AddCODFiles = New System.Windows.Forms.Button()
        Me.ClearAll = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.SaveTo = New System.Windows.Forms.Button()
        Me.CreateJad = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ConnectButton)
        Me.GroupBox2.Controls.Add(Me.KillProcesses)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(209, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ConnectButton
        '
        Me.ConnectButton.Location = New System.Drawing.Point(6, 11)
        Me.ConnectButton.Name = "ConnectButton"
        Me.ConnectButton.Size = New System.Drawing.Size(96, 30)
        Me.ConnectButton.TabIndex = 0
        Me.ConnectButton.Text = "Connect"
        Me.ConnectButton.UseVisualStyleBackColor = True
        '
        'KillProcesses
        '
        Me.KillProcesses.Location = New System.Drawing.Point(107, 11)
        Me.KillProcesses.Name = "KillProcesses"
        Me.KillProcesses.Size = New System.Drawing.Size(96, 30)
        Me.KillProcesses.TabIndex = 1
        Me.KillProcesses.Text = "Kill Processes"
        Me.KillProcesses.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(4, 52)
        Me.TextBox1.Multiline = True
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(209, 96)
        Me.TextBox1.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 155)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Password:"
        Me.Label5.Name = "Label5"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(70, 152)
        Me.MaskedTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(143, 20)
        Me.MaskedTextBox1.TabIndex = 3
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 176)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(209, 20)
        Me.ProgressBar1.TabIndex = 4
        Me.ProgressBar1.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(4, 200)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(209, 128)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BackupApps)
        Me.TabPage1.Controls.Add(Me.WipeDevice)
        Me.TabPage1.Controls.Add(Me.LoadOS)
        Me.TabPage1.Controls.Add(Me.RestoreApps)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(201, 102)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Device"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BackupApps
        '
        Me.BackupApps.Location = New System.Drawing.Point(3, 3)
        Me.BackupApps.Name = "BackupApps"
        Me.BackupApps.Size = New System.Drawing.Size(97, 28)
        Me.BackupApps.TabIndex = 0
        Me.BackupApps.Text = "Backup Apps"
        Me.BackupApps.UseVisualStyleBackColor = True
        '
        'WipeDevice
        '
        Me.WipeDevice.Location = New System.Drawing.Point(104, 3)
        Me.WipeDevice.Name = "WipeDevice"
        Me.WipeDevice.Size = New System.Drawing.Size(97, 28)
        Me.WipeDevice.TabIndex = 1
        Me.WipeDevice.Text = "Wipe Device"
        Me.WipeDevice.UseVisualStyleBackColor = True
        '
        'LoadOS
        '
        Me.LoadOS.Location = New System.Drawing.Point(3, 34)
        Me.LoadOS.Name = "LoadOS"
        Me.LoadOS.Size = New System.Drawing.Size(97, 28)
        Me.LoadOS.TabIndex = 2
        Me.LoadOS.Text = "Load OS"
        Me.LoadOS.UseVisualStyleBackColor = True
        '
        'RestoreApps
        '
        Me.RestoreApps.Location = New System.Drawing.Point(104, 34)
        Me.RestoreApps.Name = "RestoreApps"
        Me.RestoreApps.Size = New System.Drawing.Size(97, 28)
        Me.RestoreApps.TabIndex = 3
        Me.RestoreApps.Text = "Restore Apps"
        Me.RestoreApps.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ReadSystem)
        Me.TabPage2.Controls.Add(Me.InstallCODs)
        Me.TabPage2.Controls.Add(Me.SaveCODs)
        Me.TabPage2.Controls.Add(Me.RemoveCODs)
        Me.TabPage2.Controls.Add(Me.InstallJADButton)
        Me.TabPage2.Controls.Add(Me.JADMaker)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(201, 102)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Applications"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ReadSystem
        '
        Me.ReadSystem.Location = New System.Drawing.Point(3, 3)
        Me.ReadSystem.Name = "ReadSystem"
        Me.ReadSystem.Size = New System.Drawing.Size(97, 28)
        Me.ReadSystem.TabIndex = 0
        Me.ReadSystem.Text = "Read System"
        Me.ReadSystem.UseVisualStyleBackColor = True
        '
        'InstallCODs
        '
        Me.InstallCODs.Location = New System.Drawing.Point(104, 3)
        Me.InstallCODs.Name = "InstallCODs"
        Me.InstallCODs.Size = New System.Drawing.Size(97, 28)
        Me.InstallCODs.TabIndex = 1
        Me.InstallCODs.Text = "Install CODs"
        Me.InstallCODs.UseVisualStyleBackColor = True
        '
        'SaveCODs
        '
        Me.SaveCODs.Location = New System.Drawing.Point(3, 34)
        Me.SaveCODs.Name = "SaveCODs"
        Me.SaveCODs.Size = New System.Drawing.Size(97, 28)
        Me.SaveCODs.TabIndex = 2
        Me.SaveCODs.Text = "Save CODs"
        Me.SaveCODs.UseVisualStyleBackColor = True
        '
        'RemoveCODs
        '
        Me.RemoveCODs.Location = New System.Drawing.Point(104, 34)
        Me.RemoveCODs.Name = "RemoveCODs"
        Me.RemoveCODs.Size = New System.Drawing.Size(97, 28)
        Me.RemoveCODs.TabIndex = 3
        Me.RemoveCODs.Text = "Remove CODs"
        Me.RemoveCODs.UseVisualStyleBackColor = True
        '
        'InstallJADButton
        '
        Me.InstallJADButton.Location = New System.Drawing.Point(3, 65)
        Me.InstallJADButton.Name = "InstallJADButton"
        Me.InstallJADButton.Size = New System.Drawing.Size(97, 28)
        Me.InstallJADButton.TabIndex = 4
        Me.InstallJADButton.Text = "Install JAD"
        Me.InstallJADButton.UseVisualStyleBackColor = True
        '
        'JADMaker
        '
        Me.JADMaker.Location = New System.Drawing.Point(104, 65)
        Me.JADMaker.Name = "JADMaker"
        Me.JADMaker.Size = New System.Drawing.Size(97, 28)
        Me.JADMaker.TabIndex = 5
        Me.JADMaker.Text = "JAD Maker"
        Me.JADMaker.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Screenshot)
        Me.TabPage3.Controls.Add(Me.DumpPhone)
        Me.TabPage3.Controls.Add(Me.ReadEventLog)
        Me.TabPage3.Controls.Add(Me.ClearEventLog)
        Me.TabPage3.Controls.Add(Me.FactoryReset)
        Me.TabPage3.Controls.Add(Me.UpdateCheck)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(201, 102)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tools"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Screenshot
        '
        Me.Screenshot.Location = New System.Drawing.Point(3, 3)
        Me.Screenshot.Name = "Screenshot"
        Me.Screenshot.Size = New System.Drawing.Size(97, 28)
        Me.Screenshot.TabIndex = 0
        Me.Screenshot.Text = "Screenshot"
        Me.Screenshot.UseVisualStyleBackColor = True
        '
        'DumpPhone
        '
        Me.DumpPhone.Location = New System.Drawing.Point(104, 3)
        Me.DumpPhone.Name = "DumpPhone"
        Me.DumpPhone.Size = New System.Drawing.Size(97, 28)
        Me.DumpPhone.TabIndex = 1
        Me.DumpPhone.Text = "Dump Phone"
        Me.DumpPhone.UseVisualStyleBackColor = True
        '
        'ReadEventLog
        '
        Me.ReadEventLog.Location = New System.Drawing.Point(3, 34)
        Me.ReadEventLog.Name = "ReadEventLog"
        Me.ReadEventLog.Size = New System.Drawing.Size(97, 28)
        Me.ReadEventLog.TabIndex = 2
        Me.ReadEventLog.Text = "Read Event Log"
        Me.ReadEventLog.UseVisualStyleBackColor = True
        '
        'ClearEventLog
        '
        Me.ClearEventLog.Location = New System.Drawing.Point(104, 34)
        Me.ClearEventLog.Name = "ClearEventLog"
        Me.ClearEventLog.Size = New System.Drawing.Size(97, 28)
        Me.ClearEventLog.TabIndex = 3
        Me.ClearEventLog.Text = "Clear Event Log"
        Me.ClearEventLog.UseVisualStyleBackColor = True
        '
        'FactoryReset
        '
        Me.FactoryReset.Location = New System.Drawing.Point(3, 65)
        Me.FactoryReset.Name = "FactoryReset"
        Me.FactoryReset.Size = New System.Drawing.Size(97, 28)
        Me.FactoryReset.TabIndex = 4
        Me.FactoryReset.Text = "Factory Reset"
        Me.FactoryReset.UseVisualStyleBackColor = True
        '
        'UpdateCheck
        '
        Me.UpdateCheck.Location = New System.Drawing.Point(104, 65)
        Me.UpdateCheck.Name = "UpdateCheck"
        Me.UpdateCheck.Size = New System.Drawing.Size(97, 28)
        Me.UpdateCheck.TabIndex = 5
        Me.UpdateCheck.Text = "Check Update"
        Me.UpdateCheck.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(25, 331)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "About BBSAK"
        Me.LinkLabel1.Name = "LinkLabel1"
        '
        'ReadSysBox
        '
        Me.ReadSysBox.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ReadSysBox.FullRowSelect = True
        Me.ReadSysBox.HideSelection = False
        Me.ReadSysBox.Location = New System.Drawing.Point(229, 4)
        Me.ReadSysBox.Name = "ReadSysBox"
        Me.ReadSysBox.Size = New System.Drawing.Size(383, 300)
        Me.ReadSysBox.TabIndex = 7
        Me.ReadSysBox.UseCompatibleStateImageBehavior = False
        Me.ReadSysBox.View = System.Windows.Forms.View.Details
        Me.ReadSysBox.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Version"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Size"
        Me.ColumnHeader3.Width = 70
        '
        'EventLogBox
        '
        Me.EventLogBox.Location = New System.Drawing.Point(229, 4)
        Me.EventLogBox.Multiline = True
        Me.EventLogBox.ReadOnly = True
        Me.EventLogBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.EventLogBox.Name = "EventLogBox"
        Me.EventLogBox.Size = New System.Drawing.Size(383, 300)
        Me.EventLogBox.TabIndex = 8
        Me.EventLogBox.Visible = False
        '
        'Compact
        '
        Me.Compact.Location = New System.Drawing.Point(229, 310)
        Me.Compact.Name = "Compact"
        Me.Compact.Size = New System.Drawing.Size(90, 30)
        Me.Compact.TabIndex = 9
        Me.Compact.Text = "<< Compact"
        Me.Compact.UseVisualStyleBackColor = True
        Me.Compact.Visible = False
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(522, 310)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(90, 30)
        Me.SaveButton.TabIndex = 10
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        Me.SaveButton.Visible = False
        '
        'SaveButtonEventLog
        '
        Me.SaveButtonEventLog.Location = New System.Drawing.Point(522, 310)
        Me.SaveButtonEventLog.Name = "SaveButtonEventLog"
        Me.SaveButtonEventLog.Size = New System.Drawing.Size(90, 30)
        Me.SaveButtonEventLog.TabIndex = 11
        Me.SaveButtonEventLog.Text = "Save"
        Me.SaveButtonEventLog.UseVisualStyleBackColor = True
        Me.SaveButtonEventLog.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.JadMakerBox)
        Me.Panel1.Controls.Add(Me.AddCODFiles)
        Me.Panel1.Controls.Add(Me.ClearAll)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.SaveTo)
        Me.Panel1.Controls.Add(Me.CreateJad)
        Me.Panel1.Location = New System.Drawing.Point(229, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(383, 300)
        Me.Panel1.TabIndex = 12
        Me.Panel1.Visible = False
        '
        'JadMakerBox
        '
        Me.JadMakerBox.FormattingEnabled = True
        Me.JadMakerBox.HorizontalScrollbar = True
        Me.JadMakerBox.Location = New System.Drawing.Point(3, 3)
        Me.JadMakerBox.Name = "JadMakerBox"
        Me.JadMakerBox.Size = New System.Drawing.Size(377, 147)
        Me.JadMakerBox.TabIndex = 0
        '
        'AddCODFiles
        '
        Me.AddCODFiles.Location = New System.Drawing.Point(15, 153)
        Me.AddCODFiles.Name = "AddCODFiles"
        Me.AddCODFiles.Size = New System.Drawing.Size(90, 23)
        Me.AddCODFiles.TabIndex = 1
        Me.AddCODFiles.Text = "Add CODs"
        Me.AddCODFiles.UseVisualStyleBackColor = True
        '
        'ClearAll
        '
        Me.ClearAll.Location = New System.Drawing.Point(208, 153)
        Me.ClearAll.Name = "ClearAll"
        Me.ClearAll.Size = New System.Drawing.Size(90, 23)
        Me.ClearAll.TabIndex = 2
        Me.ClearAll.Text = "Clear All"
        Me.ClearAll.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 185)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Name:"
        Me.Label7.Name = "Label7"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(90, 182)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(105, 20)
        Me.TextBox2.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(205, 185)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Version:"
        Me.Label9.Name = "Label9"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(256, 182)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(110, 20)
        Me.TextBox4.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 213)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Vendor:"
        Me.Label8.Name = "Label8"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(90, 210)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(105, 20)
        Me.TextBox3.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(205, 213)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Descr.:"
        Me.Label10.Name = "Label10"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(256, 210)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(110, 20)
        Me.TextBox5.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 241)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Folder:"
        Me.Label11.Name = "Label11"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(90, 238)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(190, 20)
        Me.TextBox6.TabIndex = 12
        '
        'SaveTo
        '
        Me.SaveTo.Location = New System.Drawing.Point(285, 236)
        Me.SaveTo.Name = "SaveTo"
        Me.SaveTo.Size = New System.Drawing.Size(81, 23)
        Me.SaveTo.TabIndex = 13
        Me.SaveTo.Text = "Browse..."
        Me.SaveTo.UseVisualStyleBackColor = True
        '
        'CreateJad
        '
        Me.CreateJad.Location = New System.Drawing.Point(285, 266)
        Me.CreateJad.Name = "CreateJad"
        Me.CreateJad.Size = New System.Drawing.Size(81, 27)
        Me.CreateJad.TabIndex = 14
        Me.CreateJad.Text = "Create JAD"
        Me.CreateJad.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(217, 350)
        Me.Controls.Add(Me.Compact)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.SaveButtonEventLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.EventLogBox)
        Me.Controls.Add(Me.ReadSysBox)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BBSAK"
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectButton As System.Windows.Forms.Button
    Friend WithEvents KillProcesses As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BackupApps As System.Windows.Forms.Button
    Friend WithEvents WipeDevice As System.Windows.Forms.Button
    Friend WithEvents LoadOS As System.Windows.Forms.Button
    Friend WithEvents RestoreApps As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ReadSystem As System.Windows.Forms.Button
    Friend WithEvents InstallCODs As System.Windows.Forms.Button
    Friend WithEvents SaveCODs As System.Windows.Forms.Button
    Friend WithEvents RemoveCODs As System.Windows.Forms.Button
    Friend WithEvents InstallJADButton As System.Windows.Forms.Button
    Friend WithEvents JADMaker As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Screenshot As System.Windows.Forms.Button
    Friend WithEvents DumpPhone As System.Windows.Forms.Button
    Friend WithEvents ReadEventLog As System.Windows.Forms.Button
    Friend WithEvents ClearEventLog As System.Windows.Forms.Button
    Friend WithEvents FactoryReset As System.Windows.Forms.Button
    Friend WithEvents UpdateCheck As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ReadSysBox As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents EventLogBox As System.Windows.Forms.TextBox
    Friend WithEvents Compact As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveButtonEventLog As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents JadMakerBox As System.Windows.Forms.ListBox
    Friend WithEvents AddCODFiles As System.Windows.Forms.Button
    Friend WithEvents ClearAll As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents SaveTo As System.Windows.Forms.Button
    Friend WithEvents CreateJad As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class

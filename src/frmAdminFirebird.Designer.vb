<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminFirebird
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminFirebird))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbInstalledDeactivated = New System.Windows.Forms.RadioButton()
        Me.rbInstalledStopped = New System.Windows.Forms.RadioButton()
        Me.rbInstalledAndRunning = New System.Windows.Forms.RadioButton()
        Me.rbNotInstalled = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txFirebirdPort = New System.Windows.Forms.TextBox()
        Me.txDatabaseFile = New System.Windows.Forms.TextBox()
        Me.lbDatabasePath = New System.Windows.Forms.Label()
        Me.TimerAliasCheck = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxSpecialFunctions = New System.Windows.Forms.GroupBox()
        Me.cmdEditAlias = New ZenneliaButton()
        Me.cmdEditFirebirdSettings = New ZenneliaButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me._cboFirebirdVersion = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdWindowsFirewall = New ZenneliaButton()
        Me.cmdHelp = New ZenneliaButton()
        Me.cmdShowServicesFile = New ZenneliaButton()
        Me.cmdShowDatabaseFolder = New ZenneliaButton()
        Me.cmdResetToDefaultDB = New ZenneliaButton()
        Me.cmdWindowsServices = New ZenneliaButton()
        Me.cmdSetDBFilename = New ZenneliaButton()
        Me.cmdExit = New ZenneliaButton()
        Me.cmdFirebirdServiceStop = New ZenneliaButton()
        Me.cmdFirebirdServiceStart = New ZenneliaButton()
        Me.cmdInstallFirebird = New ZenneliaButton()
        Me._lblFireBird4MinVersion = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxSpecialFunctions.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbInstalledDeactivated)
        Me.GroupBox1.Controls.Add(Me.rbInstalledStopped)
        Me.GroupBox1.Controls.Add(Me.rbInstalledAndRunning)
        Me.GroupBox1.Controls.Add(Me.rbNotInstalled)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txFirebirdPort)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 141)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 167)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Server Status"
        '
        'rbInstalledDeactivated
        '
        Me.rbInstalledDeactivated.AutoSize = True
        Me.rbInstalledDeactivated.Location = New System.Drawing.Point(37, 100)
        Me.rbInstalledDeactivated.Name = "rbInstalledDeactivated"
        Me.rbInstalledDeactivated.Size = New System.Drawing.Size(156, 19)
        Me.rbInstalledDeactivated.TabIndex = 3
        Me.rbInstalledDeactivated.TabStop = True
        Me.rbInstalledDeactivated.Text = "installed and deactivated"
        Me.rbInstalledDeactivated.UseVisualStyleBackColor = True
        '
        'rbInstalledStopped
        '
        Me.rbInstalledStopped.AutoSize = True
        Me.rbInstalledStopped.Location = New System.Drawing.Point(37, 75)
        Me.rbInstalledStopped.Name = "rbInstalledStopped"
        Me.rbInstalledStopped.Size = New System.Drawing.Size(138, 19)
        Me.rbInstalledStopped.TabIndex = 2
        Me.rbInstalledStopped.TabStop = True
        Me.rbInstalledStopped.Text = "installed and stopped"
        Me.rbInstalledStopped.UseVisualStyleBackColor = True
        '
        'rbInstalledAndRunning
        '
        Me.rbInstalledAndRunning.AutoSize = True
        Me.rbInstalledAndRunning.Location = New System.Drawing.Point(37, 50)
        Me.rbInstalledAndRunning.Name = "rbInstalledAndRunning"
        Me.rbInstalledAndRunning.Size = New System.Drawing.Size(137, 19)
        Me.rbInstalledAndRunning.TabIndex = 1
        Me.rbInstalledAndRunning.TabStop = True
        Me.rbInstalledAndRunning.Text = "installed and running"
        Me.rbInstalledAndRunning.UseVisualStyleBackColor = True
        '
        'rbNotInstalled
        '
        Me.rbNotInstalled.AutoSize = True
        Me.rbNotInstalled.Location = New System.Drawing.Point(37, 25)
        Me.rbNotInstalled.Name = "rbNotInstalled"
        Me.rbNotInstalled.Size = New System.Drawing.Size(90, 19)
        Me.rbNotInstalled.TabIndex = 0
        Me.rbNotInstalled.TabStop = True
        Me.rbNotInstalled.Text = "not installed"
        Me.rbNotInstalled.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Firebird Port"
        '
        'txFirebirdPort
        '
        Me.txFirebirdPort.Location = New System.Drawing.Point(137, 127)
        Me.txFirebirdPort.Name = "txFirebirdPort"
        Me.txFirebirdPort.ReadOnly = True
        Me.txFirebirdPort.Size = New System.Drawing.Size(59, 23)
        Me.txFirebirdPort.TabIndex = 10
        '
        'txDatabaseFile
        '
        Me.txDatabaseFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txDatabaseFile.Location = New System.Drawing.Point(18, 97)
        Me.txDatabaseFile.Name = "txDatabaseFile"
        Me.txDatabaseFile.ReadOnly = True
        Me.txDatabaseFile.Size = New System.Drawing.Size(468, 23)
        Me.txDatabaseFile.TabIndex = 7
        '
        'lbDatabasePath
        '
        Me.lbDatabasePath.AutoSize = True
        Me.lbDatabasePath.Location = New System.Drawing.Point(15, 79)
        Me.lbDatabasePath.Name = "lbDatabasePath"
        Me.lbDatabasePath.Size = New System.Drawing.Size(103, 15)
        Me.lbDatabasePath.TabIndex = 8
        Me.lbDatabasePath.Text = "Database File Path"
        '
        'TimerAliasCheck
        '
        '
        'GroupBoxSpecialFunctions
        '
        Me.GroupBoxSpecialFunctions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSpecialFunctions.Controls.Add(Me.cmdEditAlias)
        Me.GroupBoxSpecialFunctions.Controls.Add(Me.cmdEditFirebirdSettings)
        Me.GroupBoxSpecialFunctions.Location = New System.Drawing.Point(18, 350)
        Me.GroupBoxSpecialFunctions.Name = "GroupBoxSpecialFunctions"
        Me.GroupBoxSpecialFunctions.Size = New System.Drawing.Size(227, 117)
        Me.GroupBoxSpecialFunctions.TabIndex = 17
        Me.GroupBoxSpecialFunctions.TabStop = False
        Me.GroupBoxSpecialFunctions.Text = "Special Functions for experts only"
        '
        'cmdEditAlias
        '
        Me.cmdEditAlias.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdEditAlias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditAlias.ForeColor = System.Drawing.Color.White
        Me.cmdEditAlias.Location = New System.Drawing.Point(28, 38)
        Me.cmdEditAlias.Name = "cmdEditAlias"
        Me.cmdEditAlias.Size = New System.Drawing.Size(146, 27)
        Me.cmdEditAlias.TabIndex = 4
        Me.cmdEditAlias.Text = "Edit Alias"
        Me.cmdEditAlias.UseVisualStyleBackColor = True
        '
        'cmdEditFirebirdSettings
        '
        Me.cmdEditFirebirdSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdEditFirebirdSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditFirebirdSettings.ForeColor = System.Drawing.Color.White
        Me.cmdEditFirebirdSettings.Location = New System.Drawing.Point(29, 71)
        Me.cmdEditFirebirdSettings.Name = "cmdEditFirebirdSettings"
        Me.cmdEditFirebirdSettings.Size = New System.Drawing.Size(146, 27)
        Me.cmdEditFirebirdSettings.TabIndex = 16
        Me.cmdEditFirebirdSettings.Text = "Edit Firebird Settings"
        Me.cmdEditFirebirdSettings.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 481)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(538, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusInfo
        '
        Me.StatusInfo.Name = "StatusInfo"
        Me.StatusInfo.Size = New System.Drawing.Size(119, 17)
        Me.StatusInfo.Text = "ToolStripStatusLabel1"
        '
        '_cboFirebirdVersion
        '
        Me._cboFirebirdVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cboFirebirdVersion.FormattingEnabled = True
        Me._cboFirebirdVersion.Items.AddRange(New Object() {"Firebird 2.5", "Firebird 4.0"})
        Me._cboFirebirdVersion.Location = New System.Drawing.Point(18, 38)
        Me._cboFirebirdVersion.Name = "_cboFirebirdVersion"
        Me._cboFirebirdVersion.Size = New System.Drawing.Size(156, 23)
        Me._cboFirebirdVersion.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 15)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Firebird Version"
        '
        'cmdWindowsFirewall
        '
        Me.cmdWindowsFirewall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWindowsFirewall.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdWindowsFirewall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWindowsFirewall.ForeColor = System.Drawing.Color.White
        Me.cmdWindowsFirewall.Location = New System.Drawing.Point(290, 341)
        Me.cmdWindowsFirewall.Name = "cmdWindowsFirewall"
        Me.cmdWindowsFirewall.Size = New System.Drawing.Size(196, 27)
        Me.cmdWindowsFirewall.TabIndex = 20
        Me.cmdWindowsFirewall.Text = "Windows Firewall"
        Me.cmdWindowsFirewall.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Location = New System.Drawing.Point(290, 440)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(72, 27)
        Me.cmdHelp.TabIndex = 19
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdShowServicesFile
        '
        Me.cmdShowServicesFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShowServicesFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdShowServicesFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowServicesFile.ForeColor = System.Drawing.Color.White
        Me.cmdShowServicesFile.Location = New System.Drawing.Point(290, 407)
        Me.cmdShowServicesFile.Name = "cmdShowServicesFile"
        Me.cmdShowServicesFile.Size = New System.Drawing.Size(196, 27)
        Me.cmdShowServicesFile.TabIndex = 19
        Me.cmdShowServicesFile.Text = "Show Services Definitions"
        Me.cmdShowServicesFile.UseVisualStyleBackColor = True
        '
        'cmdShowDatabaseFolder
        '
        Me.cmdShowDatabaseFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdShowDatabaseFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdShowDatabaseFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowDatabaseFolder.ForeColor = System.Drawing.Color.White
        Me.cmdShowDatabaseFolder.Location = New System.Drawing.Point(290, 245)
        Me.cmdShowDatabaseFolder.Name = "cmdShowDatabaseFolder"
        Me.cmdShowDatabaseFolder.Size = New System.Drawing.Size(196, 27)
        Me.cmdShowDatabaseFolder.TabIndex = 15
        Me.cmdShowDatabaseFolder.Text = "Show Database Folder"
        Me.cmdShowDatabaseFolder.UseVisualStyleBackColor = True
        '
        'cmdResetToDefaultDB
        '
        Me.cmdResetToDefaultDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdResetToDefaultDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdResetToDefaultDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdResetToDefaultDB.ForeColor = System.Drawing.Color.White
        Me.cmdResetToDefaultDB.Location = New System.Drawing.Point(290, 277)
        Me.cmdResetToDefaultDB.Name = "cmdResetToDefaultDB"
        Me.cmdResetToDefaultDB.Size = New System.Drawing.Size(196, 27)
        Me.cmdResetToDefaultDB.TabIndex = 14
        Me.cmdResetToDefaultDB.Text = "Reset To Default Database"
        Me.cmdResetToDefaultDB.UseVisualStyleBackColor = True
        '
        'cmdWindowsServices
        '
        Me.cmdWindowsServices.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdWindowsServices.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdWindowsServices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdWindowsServices.ForeColor = System.Drawing.Color.White
        Me.cmdWindowsServices.Location = New System.Drawing.Point(290, 374)
        Me.cmdWindowsServices.Name = "cmdWindowsServices"
        Me.cmdWindowsServices.Size = New System.Drawing.Size(196, 27)
        Me.cmdWindowsServices.TabIndex = 12
        Me.cmdWindowsServices.Text = "Windows Services"
        Me.cmdWindowsServices.UseVisualStyleBackColor = True
        '
        'cmdSetDBFilename
        '
        Me.cmdSetDBFilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSetDBFilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdSetDBFilename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSetDBFilename.ForeColor = System.Drawing.Color.White
        Me.cmdSetDBFilename.Location = New System.Drawing.Point(496, 96)
        Me.cmdSetDBFilename.Name = "cmdSetDBFilename"
        Me.cmdSetDBFilename.Size = New System.Drawing.Size(30, 23)
        Me.cmdSetDBFilename.TabIndex = 9
        Me.cmdSetDBFilename.Text = "..."
        Me.cmdSetDBFilename.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExit.ForeColor = System.Drawing.Color.White
        Me.cmdExit.Location = New System.Drawing.Point(408, 440)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(78, 27)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdFirebirdServiceStop
        '
        Me.cmdFirebirdServiceStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFirebirdServiceStop.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdFirebirdServiceStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFirebirdServiceStop.ForeColor = System.Drawing.Color.White
        Me.cmdFirebirdServiceStop.Location = New System.Drawing.Point(290, 212)
        Me.cmdFirebirdServiceStop.Name = "cmdFirebirdServiceStop"
        Me.cmdFirebirdServiceStop.Size = New System.Drawing.Size(196, 27)
        Me.cmdFirebirdServiceStop.TabIndex = 3
        Me.cmdFirebirdServiceStop.Text = "Stop Firebird Service"
        Me.cmdFirebirdServiceStop.UseVisualStyleBackColor = True
        '
        'cmdFirebirdServiceStart
        '
        Me.cmdFirebirdServiceStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFirebirdServiceStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdFirebirdServiceStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFirebirdServiceStart.ForeColor = System.Drawing.Color.White
        Me.cmdFirebirdServiceStart.Location = New System.Drawing.Point(290, 179)
        Me.cmdFirebirdServiceStart.Name = "cmdFirebirdServiceStart"
        Me.cmdFirebirdServiceStart.Size = New System.Drawing.Size(196, 27)
        Me.cmdFirebirdServiceStart.TabIndex = 2
        Me.cmdFirebirdServiceStart.Text = "Start Firebird Service"
        Me.cmdFirebirdServiceStart.UseVisualStyleBackColor = True
        '
        'cmdInstallFirebird
        '
        Me.cmdInstallFirebird.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInstallFirebird.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(164, Byte), Integer))
        Me.cmdInstallFirebird.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInstallFirebird.ForeColor = System.Drawing.Color.White
        Me.cmdInstallFirebird.Location = New System.Drawing.Point(290, 146)
        Me.cmdInstallFirebird.Name = "cmdInstallFirebird"
        Me.cmdInstallFirebird.Size = New System.Drawing.Size(196, 27)
        Me.cmdInstallFirebird.TabIndex = 0
        Me.cmdInstallFirebird.Text = "Install Firebird Database"
        Me.cmdInstallFirebird.UseVisualStyleBackColor = True
        '
        '_lblFireBird4MinVersion
        '
        Me._lblFireBird4MinVersion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFireBird4MinVersion.ForeColor = System.Drawing.Color.Red
        Me._lblFireBird4MinVersion.Location = New System.Drawing.Point(187, 38)
        Me._lblFireBird4MinVersion.Name = "_lblFireBird4MinVersion"
        Me._lblFireBird4MinVersion.Size = New System.Drawing.Size(335, 42)
        Me._lblFireBird4MinVersion.TabIndex = 23
        Me._lblFireBird4MinVersion.Text = "Die minimal unterstütze Releaseversion für den Firebird 4 Provider ist das R-2023" &
    "-1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmAdminFirebird
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(538, 503)
        Me.Controls.Add(Me._lblFireBird4MinVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cboFirebirdVersion)
        Me.Controls.Add(Me.cmdWindowsFirewall)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdShowServicesFile)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBoxSpecialFunctions)
        Me.Controls.Add(Me.cmdShowDatabaseFolder)
        Me.Controls.Add(Me.cmdResetToDefaultDB)
        Me.Controls.Add(Me.cmdWindowsServices)
        Me.Controls.Add(Me.cmdSetDBFilename)
        Me.Controls.Add(Me.lbDatabasePath)
        Me.Controls.Add(Me.txDatabaseFile)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdFirebirdServiceStop)
        Me.Controls.Add(Me.cmdFirebirdServiceStart)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdInstallFirebird)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminFirebird"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administration for Firebird Server"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxSpecialFunctions.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdInstallFirebird As ZenneliaButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbNotInstalled As RadioButton
    Friend WithEvents rbInstalledDeactivated As System.Windows.Forms.RadioButton
    Friend WithEvents rbInstalledStopped As System.Windows.Forms.RadioButton
    Friend WithEvents rbInstalledAndRunning As RadioButton
    Friend WithEvents cmdFirebirdServiceStart As ZenneliaButton
    Friend WithEvents cmdFirebirdServiceStop As ZenneliaButton
    Friend WithEvents cmdEditAlias As ZenneliaButton
    Friend WithEvents cmdExit As ZenneliaButton
    Friend WithEvents txDatabaseFile As TextBox
    Friend WithEvents lbDatabasePath As Label
    Friend WithEvents cmdSetDBFilename As ZenneliaButton
    Friend WithEvents txFirebirdPort As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdWindowsServices As ZenneliaButton
    Friend WithEvents TimerAliasCheck As Timer
    Friend WithEvents cmdResetToDefaultDB As ZenneliaButton
    Friend WithEvents cmdShowDatabaseFolder As ZenneliaButton
    Friend WithEvents cmdEditFirebirdSettings As ZenneliaButton
    Friend WithEvents GroupBoxSpecialFunctions As GroupBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents StatusInfo As ToolStripStatusLabel
    Friend WithEvents cmdHelp As ZenneliaButton
    Friend WithEvents cmdShowServicesFile As ZenneliaButton
    Friend WithEvents cmdWindowsFirewall As ZenneliaButton
    Friend WithEvents _cboFirebirdVersion As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents _lblFireBird4MinVersion As Label
End Class

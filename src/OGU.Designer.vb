<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OGU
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OGU))
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblSavedFileName = New System.Windows.Forms.Label()
        Me.lblLoadedFileName = New System.Windows.Forms.Label()
        Me.lblLoadedFile = New System.Windows.Forms.Label()
        Me.lblSavedFile = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExecuteProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExecuteStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPreviewFileStructure = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptionsAutoSaveEnabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpOGUHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnProcess
        '
        Me.btnProcess.BackColor = System.Drawing.SystemColors.Control
        Me.btnProcess.Enabled = False
        Me.btnProcess.Location = New System.Drawing.Point(144, 226)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(179, 63)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnExit.Location = New System.Drawing.Point(381, 244)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(71, 45)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnLoad
        '
        Me.btnLoad.BackColor = System.Drawing.SystemColors.Control
        Me.btnLoad.Location = New System.Drawing.Point(12, 37)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(71, 45)
        Me.btnLoad.TabIndex = 2
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = False
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(12, 159)
        Me.pbProgress.Maximum = 1000
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(440, 23)
        Me.pbProgress.Step = 1
        Me.pbProgress.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 192)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(440, 23)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Enabled = False
        Me.btnSave.Location = New System.Drawing.Point(12, 99)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(71, 45)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save As"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblSavedFileName
        '
        Me.lblSavedFileName.Location = New System.Drawing.Point(163, 99)
        Me.lblSavedFileName.Name = "lblSavedFileName"
        Me.lblSavedFileName.Size = New System.Drawing.Size(289, 45)
        Me.lblSavedFileName.TabIndex = 6
        Me.lblSavedFileName.Text = "* No File Saved *"
        Me.lblSavedFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoadedFileName
        '
        Me.lblLoadedFileName.Location = New System.Drawing.Point(163, 37)
        Me.lblLoadedFileName.Name = "lblLoadedFileName"
        Me.lblLoadedFileName.Size = New System.Drawing.Size(289, 45)
        Me.lblLoadedFileName.TabIndex = 7
        Me.lblLoadedFileName.Text = "* No File Loaded *"
        Me.lblLoadedFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoadedFile
        '
        Me.lblLoadedFile.Location = New System.Drawing.Point(89, 37)
        Me.lblLoadedFile.Name = "lblLoadedFile"
        Me.lblLoadedFile.Size = New System.Drawing.Size(68, 45)
        Me.lblLoadedFile.TabIndex = 8
        Me.lblLoadedFile.Text = "Loaded File:"
        Me.lblLoadedFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSavedFile
        '
        Me.lblSavedFile.Location = New System.Drawing.Point(89, 99)
        Me.lblSavedFile.Name = "lblSavedFile"
        Me.lblSavedFile.Size = New System.Drawing.Size(68, 45)
        Me.lblSavedFile.TabIndex = 9
        Me.lblSavedFile.Text = "Saved File:"
        Me.lblSavedFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExecuteToolStripMenuItem, Me.ViewToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(464, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileLoad, Me.mnuFileSave, Me.mnuFileExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'mnuFileLoad
        '
        Me.mnuFileLoad.Name = "mnuFileLoad"
        Me.mnuFileLoad.Size = New System.Drawing.Size(114, 22)
        Me.mnuFileLoad.Text = "Load"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Enabled = False
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(114, 22)
        Me.mnuFileSave.Text = "Save As"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(114, 22)
        Me.mnuFileExit.Text = "Exit"
        '
        'ExecuteToolStripMenuItem
        '
        Me.ExecuteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExecuteProcess, Me.mnuExecuteStop})
        Me.ExecuteToolStripMenuItem.Name = "ExecuteToolStripMenuItem"
        Me.ExecuteToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ExecuteToolStripMenuItem.Text = "Execute"
        '
        'mnuExecuteProcess
        '
        Me.mnuExecuteProcess.Enabled = False
        Me.mnuExecuteProcess.Name = "mnuExecuteProcess"
        Me.mnuExecuteProcess.Size = New System.Drawing.Size(114, 22)
        Me.mnuExecuteProcess.Text = "Process"
        '
        'mnuExecuteStop
        '
        Me.mnuExecuteStop.Enabled = False
        Me.mnuExecuteStop.Name = "mnuExecuteStop"
        Me.mnuExecuteStop.Size = New System.Drawing.Size(114, 22)
        Me.mnuExecuteStop.Text = "Stop"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewPreviewFileStructure})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'mnuViewPreviewFileStructure
        '
        Me.mnuViewPreviewFileStructure.Enabled = False
        Me.mnuViewPreviewFileStructure.Name = "mnuViewPreviewFileStructure"
        Me.mnuViewPreviewFileStructure.Size = New System.Drawing.Size(187, 22)
        Me.mnuViewPreviewFileStructure.Text = "Preview File Structure"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptionsAutoSaveEnabled})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'mnuOptionsAutoSaveEnabled
        '
        Me.mnuOptionsAutoSaveEnabled.Checked = True
        Me.mnuOptionsAutoSaveEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuOptionsAutoSaveEnabled.Name = "mnuOptionsAutoSaveEnabled"
        Me.mnuOptionsAutoSaveEnabled.Size = New System.Drawing.Size(172, 22)
        Me.mnuOptionsAutoSaveEnabled.Text = "Auto Save Enabled"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout, Me.mnuHelpOGUHelp})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(127, 22)
        Me.mnuHelpAbout.Text = "About"
        '
        'mnuHelpOGUHelp
        '
        Me.mnuHelpOGUHelp.Name = "mnuHelpOGUHelp"
        Me.mnuHelpOGUHelp.Size = New System.Drawing.Size(127, 22)
        Me.mnuHelpOGUHelp.Text = "OGU Help"
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.SystemColors.Control
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(15, 244)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(71, 45)
        Me.btnStop.TabIndex = 11
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'OGU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 301)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.lblSavedFile)
        Me.Controls.Add(Me.lblLoadedFile)
        Me.Controls.Add(Me.lblLoadedFileName)
        Me.Controls.Add(Me.lblSavedFileName)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbProgress)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnProcess)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "OGU"
        Me.Text = "Object Grouping Utility v2.03"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblSavedFileName As System.Windows.Forms.Label
    Friend WithEvents lblLoadedFileName As System.Windows.Forms.Label
    Friend WithEvents lblLoadedFile As System.Windows.Forms.Label
    Friend WithEvents lblSavedFile As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents mnuFileLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExecuteProcess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExecuteStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpOGUHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptionsAutoSaveEnabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewPreviewFileStructure As System.Windows.Forms.ToolStripMenuItem

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgManageMemories
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDeleteFromRadio = New System.Windows.Forms.Button()
        Me.btnDeleteFromProgram = New System.Windows.Forms.Button()
        Me.btnExportToRadio = New System.Windows.Forms.Button()
        Me.btnExportToFile = New System.Windows.Forms.Button()
        Me.btnImportFromRadio = New System.Windows.Forms.Button()
        Me.btnImportFromFile = New System.Windows.Forms.Button()
        Me.lstGroups = New System.Windows.Forms.ListBox()
        Me.btnClearAllGroups = New System.Windows.Forms.Button()
        Me.btnSelectAllGroups = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.tmrManageMemories = New System.Windows.Forms.Timer(Me.components)
        Me.lstMemories = New System.Windows.Forms.ListBox()
        Me.btnSelectAllMemories = New System.Windows.Forms.Button()
        Me.btnClearAllMemories = New System.Windows.Forms.Button()
        Me.pnlExecute = New System.Windows.Forms.Panel()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnMerge = New System.Windows.Forms.Button()
        Me.pnlTransferType = New System.Windows.Forms.Panel()
        Me.lblTransferType = New System.Windows.Forms.Label()
        Me.pnlFile = New System.Windows.Forms.Panel()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pnlMemories = New System.Windows.Forms.Panel()
        Me.pnlProgress = New System.Windows.Forms.Panel()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblMemories = New System.Windows.Forms.Label()
        Me.pnlAction = New System.Windows.Forms.Panel()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.dlgImportFile = New System.Windows.Forms.OpenFileDialog()
        Me.dlgExportFile = New System.Windows.Forms.SaveFileDialog()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlExecute.SuspendLayout()
        Me.pnlTransferType.SuspendLayout()
        Me.pnlFile.SuspendLayout()
        Me.pnlMemories.SuspendLayout()
        Me.pnlProgress.SuspendLayout()
        Me.pnlAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(440, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(416, 34)
        Me.btnClose.TabIndex = 85
        Me.btnClose.Text = "Close Window"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnDeleteFromRadio
        '
        Me.btnDeleteFromRadio.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeleteFromRadio.Location = New System.Drawing.Point(713, 41)
        Me.btnDeleteFromRadio.Name = "btnDeleteFromRadio"
        Me.btnDeleteFromRadio.Size = New System.Drawing.Size(145, 32)
        Me.btnDeleteFromRadio.TabIndex = 84
        Me.btnDeleteFromRadio.Text = "Delete from Radio"
        Me.btnDeleteFromRadio.UseVisualStyleBackColor = False
        '
        'btnDeleteFromProgram
        '
        Me.btnDeleteFromProgram.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeleteFromProgram.Location = New System.Drawing.Point(541, 41)
        Me.btnDeleteFromProgram.Name = "btnDeleteFromProgram"
        Me.btnDeleteFromProgram.Size = New System.Drawing.Size(172, 32)
        Me.btnDeleteFromProgram.TabIndex = 83
        Me.btnDeleteFromProgram.Text = "Delete from Program"
        Me.btnDeleteFromProgram.UseVisualStyleBackColor = False
        '
        'btnExportToRadio
        '
        Me.btnExportToRadio.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExportToRadio.Location = New System.Drawing.Point(413, 41)
        Me.btnExportToRadio.Name = "btnExportToRadio"
        Me.btnExportToRadio.Size = New System.Drawing.Size(128, 32)
        Me.btnExportToRadio.TabIndex = 82
        Me.btnExportToRadio.Text = "Export to Radio"
        Me.btnExportToRadio.UseVisualStyleBackColor = False
        '
        'btnExportToFile
        '
        Me.btnExportToFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExportToFile.Location = New System.Drawing.Point(296, 41)
        Me.btnExportToFile.Name = "btnExportToFile"
        Me.btnExportToFile.Size = New System.Drawing.Size(117, 32)
        Me.btnExportToFile.TabIndex = 81
        Me.btnExportToFile.Text = "Export to File"
        Me.btnExportToFile.UseVisualStyleBackColor = False
        '
        'btnImportFromRadio
        '
        Me.btnImportFromRadio.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnImportFromRadio.Location = New System.Drawing.Point(150, 41)
        Me.btnImportFromRadio.Name = "btnImportFromRadio"
        Me.btnImportFromRadio.Size = New System.Drawing.Size(146, 32)
        Me.btnImportFromRadio.TabIndex = 80
        Me.btnImportFromRadio.Text = "Import from Radio"
        Me.btnImportFromRadio.UseVisualStyleBackColor = False
        '
        'btnImportFromFile
        '
        Me.btnImportFromFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnImportFromFile.Location = New System.Drawing.Point(15, 41)
        Me.btnImportFromFile.Name = "btnImportFromFile"
        Me.btnImportFromFile.Size = New System.Drawing.Size(135, 32)
        Me.btnImportFromFile.TabIndex = 79
        Me.btnImportFromFile.Text = "Import from File"
        Me.btnImportFromFile.UseVisualStyleBackColor = False
        '
        'lstGroups
        '
        Me.lstGroups.BackColor = System.Drawing.SystemColors.Window
        Me.lstGroups.ColumnWidth = 135
        Me.lstGroups.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstGroups.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGroups.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstGroups.HorizontalScrollbar = True
        Me.lstGroups.ItemHeight = 19
        Me.lstGroups.Location = New System.Drawing.Point(18, 46)
        Me.lstGroups.Name = "lstGroups"
        Me.lstGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGroups.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGroups.Size = New System.Drawing.Size(249, 156)
        Me.lstGroups.Sorted = True
        Me.lstGroups.TabIndex = 34
        '
        'btnClearAllGroups
        '
        Me.btnClearAllGroups.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClearAllGroups.Location = New System.Drawing.Point(137, 212)
        Me.btnClearAllGroups.Name = "btnClearAllGroups"
        Me.btnClearAllGroups.Size = New System.Drawing.Size(130, 46)
        Me.btnClearAllGroups.TabIndex = 46
        Me.btnClearAllGroups.Text = "Unselect All Groups"
        Me.btnClearAllGroups.UseVisualStyleBackColor = False
        '
        'btnSelectAllGroups
        '
        Me.btnSelectAllGroups.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelectAllGroups.Location = New System.Drawing.Point(18, 212)
        Me.btnSelectAllGroups.Name = "btnSelectAllGroups"
        Me.btnSelectAllGroups.Size = New System.Drawing.Size(113, 46)
        Me.btnSelectAllGroups.TabIndex = 42
        Me.btnSelectAllGroups.Text = "Select All Groups"
        Me.btnSelectAllGroups.UseVisualStyleBackColor = False
        '
        'btnExecute
        '
        Me.btnExecute.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnExecute.FlatAppearance.BorderSize = 0
        Me.btnExecute.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecute.Location = New System.Drawing.Point(18, 13)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(416, 34)
        Me.btnExecute.TabIndex = 77
        Me.btnExecute.UseVisualStyleBackColor = False
        '
        'txtFile
        '
        Me.txtFile.AcceptsReturn = True
        Me.txtFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFile.Location = New System.Drawing.Point(20, 44)
        Me.txtFile.MaxLength = 1024
        Me.txtFile.Name = "txtFile"
        Me.txtFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFile.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtFile.Size = New System.Drawing.Size(455, 26)
        Me.txtFile.TabIndex = 9
        Me.txtFile.WordWrap = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrowse.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBrowse.Location = New System.Drawing.Point(485, 44)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowse.Size = New System.Drawing.Size(66, 26)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'tmrManageMemories
        '
        '
        'lstMemories
        '
        Me.lstMemories.BackColor = System.Drawing.SystemColors.Window
        Me.lstMemories.ColumnWidth = 135
        Me.lstMemories.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMemories.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMemories.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMemories.HorizontalScrollbar = True
        Me.lstMemories.ItemHeight = 19
        Me.lstMemories.Location = New System.Drawing.Point(273, 46)
        Me.lstMemories.Name = "lstMemories"
        Me.lstMemories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMemories.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstMemories.Size = New System.Drawing.Size(583, 156)
        Me.lstMemories.Sorted = True
        Me.lstMemories.TabIndex = 34
        '
        'btnSelectAllMemories
        '
        Me.btnSelectAllMemories.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelectAllMemories.Location = New System.Drawing.Point(273, 212)
        Me.btnSelectAllMemories.Name = "btnSelectAllMemories"
        Me.btnSelectAllMemories.Size = New System.Drawing.Size(288, 46)
        Me.btnSelectAllMemories.TabIndex = 42
        Me.btnSelectAllMemories.Text = "Select All Memories"
        Me.btnSelectAllMemories.UseVisualStyleBackColor = False
        '
        'btnClearAllMemories
        '
        Me.btnClearAllMemories.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClearAllMemories.Location = New System.Drawing.Point(568, 212)
        Me.btnClearAllMemories.Name = "btnClearAllMemories"
        Me.btnClearAllMemories.Size = New System.Drawing.Size(288, 46)
        Me.btnClearAllMemories.TabIndex = 46
        Me.btnClearAllMemories.Text = "Unselect All Memories"
        Me.btnClearAllMemories.UseVisualStyleBackColor = False
        '
        'pnlExecute
        '
        Me.pnlExecute.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlExecute.Controls.Add(Me.btnClose)
        Me.pnlExecute.Controls.Add(Me.btnExecute)
        Me.pnlExecute.Location = New System.Drawing.Point(12, 531)
        Me.pnlExecute.Name = "pnlExecute"
        Me.pnlExecute.Size = New System.Drawing.Size(876, 60)
        Me.pnlExecute.TabIndex = 91
        '
        'btnReplace
        '
        Me.btnReplace.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnReplace.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnReplace.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReplace.Location = New System.Drawing.Point(11, 42)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReplace.Size = New System.Drawing.Size(118, 31)
        Me.btnReplace.TabIndex = 4
        Me.btnReplace.Text = "Replace"
        Me.btnReplace.UseVisualStyleBackColor = False
        '
        'btnMerge
        '
        Me.btnMerge.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnMerge.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMerge.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMerge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMerge.Location = New System.Drawing.Point(135, 42)
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMerge.Size = New System.Drawing.Size(118, 32)
        Me.btnMerge.TabIndex = 5
        Me.btnMerge.Text = "Merge"
        Me.btnMerge.UseVisualStyleBackColor = False
        '
        'pnlTransferType
        '
        Me.pnlTransferType.BackColor = System.Drawing.Color.LightCyan
        Me.pnlTransferType.Controls.Add(Me.lblTransferType)
        Me.pnlTransferType.Controls.Add(Me.btnReplace)
        Me.pnlTransferType.Controls.Add(Me.btnMerge)
        Me.pnlTransferType.Location = New System.Drawing.Point(16, 156)
        Me.pnlTransferType.Name = "pnlTransferType"
        Me.pnlTransferType.Size = New System.Drawing.Size(265, 86)
        Me.pnlTransferType.TabIndex = 92
        '
        'lblTransferType
        '
        Me.lblTransferType.BackColor = System.Drawing.Color.DarkCyan
        Me.lblTransferType.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTransferType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferType.ForeColor = System.Drawing.Color.White
        Me.lblTransferType.Location = New System.Drawing.Point(0, 0)
        Me.lblTransferType.Name = "lblTransferType"
        Me.lblTransferType.Size = New System.Drawing.Size(265, 28)
        Me.lblTransferType.TabIndex = 6
        Me.lblTransferType.Text = "Select Type of Transfer"
        Me.lblTransferType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFile
        '
        Me.pnlFile.BackColor = System.Drawing.Color.LightCyan
        Me.pnlFile.Controls.Add(Me.lblFile)
        Me.pnlFile.Controls.Add(Me.btnBrowse)
        Me.pnlFile.Controls.Add(Me.txtFile)
        Me.pnlFile.Location = New System.Drawing.Point(287, 156)
        Me.pnlFile.Name = "pnlFile"
        Me.pnlFile.Size = New System.Drawing.Size(603, 86)
        Me.pnlFile.TabIndex = 93
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.DarkCyan
        Me.lblFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.White
        Me.lblFile.Location = New System.Drawing.Point(0, 0)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(603, 28)
        Me.lblFile.TabIndex = 6
        Me.lblFile.Text = "Select File to Import From or Export To"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMemories
        '
        Me.pnlMemories.BackColor = System.Drawing.Color.LightCyan
        Me.pnlMemories.Controls.Add(Me.pnlProgress)
        Me.pnlMemories.Controls.Add(Me.lstMemories)
        Me.pnlMemories.Controls.Add(Me.lblMemories)
        Me.pnlMemories.Controls.Add(Me.lstGroups)
        Me.pnlMemories.Controls.Add(Me.btnSelectAllMemories)
        Me.pnlMemories.Controls.Add(Me.btnClearAllGroups)
        Me.pnlMemories.Controls.Add(Me.btnSelectAllGroups)
        Me.pnlMemories.Controls.Add(Me.btnClearAllMemories)
        Me.pnlMemories.Location = New System.Drawing.Point(14, 248)
        Me.pnlMemories.Name = "pnlMemories"
        Me.pnlMemories.Size = New System.Drawing.Size(876, 275)
        Me.pnlMemories.TabIndex = 94
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProgress.Controls.Add(Me.pbProgress)
        Me.pnlProgress.Controls.Add(Me.lblProgress)
        Me.pnlProgress.Location = New System.Drawing.Point(328, 72)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(468, 105)
        Me.pnlProgress.TabIndex = 96
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(32, 59)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(407, 26)
        Me.pbProgress.TabIndex = 1
        '
        'lblProgress
        '
        Me.lblProgress.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblProgress.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(28, 17)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(411, 24)
        Me.lblProgress.TabIndex = 0
        Me.lblProgress.Text = "Adding Memory 0 of 0"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMemories
        '
        Me.lblMemories.BackColor = System.Drawing.Color.DarkCyan
        Me.lblMemories.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMemories.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemories.ForeColor = System.Drawing.Color.White
        Me.lblMemories.Location = New System.Drawing.Point(0, 0)
        Me.lblMemories.Name = "lblMemories"
        Me.lblMemories.Size = New System.Drawing.Size(876, 28)
        Me.lblMemories.TabIndex = 6
        Me.lblMemories.Text = "Select Memories to Transfer"
        Me.lblMemories.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAction
        '
        Me.pnlAction.BackColor = System.Drawing.Color.LightCyan
        Me.pnlAction.Controls.Add(Me.lblAction)
        Me.pnlAction.Controls.Add(Me.btnImportFromFile)
        Me.pnlAction.Controls.Add(Me.btnImportFromRadio)
        Me.pnlAction.Controls.Add(Me.btnExportToFile)
        Me.pnlAction.Controls.Add(Me.btnExportToRadio)
        Me.pnlAction.Controls.Add(Me.btnDeleteFromProgram)
        Me.pnlAction.Controls.Add(Me.btnDeleteFromRadio)
        Me.pnlAction.Location = New System.Drawing.Point(16, 66)
        Me.pnlAction.Name = "pnlAction"
        Me.pnlAction.Size = New System.Drawing.Size(872, 84)
        Me.pnlAction.TabIndex = 95
        '
        'lblAction
        '
        Me.lblAction.BackColor = System.Drawing.Color.DarkCyan
        Me.lblAction.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAction.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.ForeColor = System.Drawing.Color.White
        Me.lblAction.Location = New System.Drawing.Point(0, 0)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(872, 28)
        Me.lblAction.TabIndex = 6
        Me.lblAction.Text = "Select Action"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgImportFile
        '
        Me.dlgImportFile.DefaultExt = "csv"
        Me.dlgImportFile.Filter = "SmartSDR Memory Files (*.csv)|*.csv|All files (*.*)|*.*"
        Me.dlgImportFile.Title = "Select File to Import Memories From"
        '
        'dlgExportFile
        '
        Me.dlgExportFile.DefaultExt = "csv"
        Me.dlgExportFile.Filter = "SmartSDR Memory Files (*.csv)|*.csv|All files (*.*)|*.*"
        Me.dlgExportFile.Title = "Select File to Export Memories To"
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.SteelBlue
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Gold
        Me.lblTitle.Location = New System.Drawing.Point(16, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(872, 50)
        Me.lblTitle.TabIndex = 96
        Me.lblTitle.Text = "Manage Memories && Memory Groups"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dlgManageMemories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(900, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlAction)
        Me.Controls.Add(Me.pnlMemories)
        Me.Controls.Add(Me.pnlFile)
        Me.Controls.Add(Me.pnlTransferType)
        Me.Controls.Add(Me.pnlExecute)
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgManageMemories"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlExecute.ResumeLayout(False)
        Me.pnlTransferType.ResumeLayout(False)
        Me.pnlFile.ResumeLayout(False)
        Me.pnlFile.PerformLayout()
        Me.pnlMemories.ResumeLayout(False)
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlAction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnClose As Button
    Friend WithEvents btnDeleteFromRadio As Button
    Friend WithEvents btnDeleteFromProgram As Button
    Friend WithEvents btnExportToRadio As Button
    Friend WithEvents btnExportToFile As Button
    Friend WithEvents btnImportFromRadio As Button
    Friend WithEvents btnImportFromFile As Button
    Public WithEvents lstGroups As ListBox
    Friend WithEvents btnClearAllGroups As Button
    Friend WithEvents btnSelectAllGroups As Button
    Friend WithEvents btnExecute As Button
    Public WithEvents txtFile As TextBox
    Public WithEvents btnBrowse As Button
    Friend WithEvents tmrManageMemories As Timer
    Public WithEvents lstMemories As ListBox
    Friend WithEvents btnSelectAllMemories As Button
    Friend WithEvents btnClearAllMemories As Button
    Friend WithEvents pnlExecute As Panel
    Public WithEvents btnReplace As Button
    Public WithEvents btnMerge As Button
    Friend WithEvents pnlTransferType As Panel
    Friend WithEvents lblTransferType As Label
    Friend WithEvents pnlFile As Panel
    Friend WithEvents lblFile As Label
    Friend WithEvents pnlMemories As Panel
    Friend WithEvents lblMemories As Label
    Friend WithEvents pnlAction As Panel
    Friend WithEvents lblAction As Label
    Friend WithEvents dlgImportFile As OpenFileDialog
    Friend WithEvents dlgExportFile As SaveFileDialog
    Friend WithEvents pnlProgress As Panel
    Friend WithEvents lblProgress As Label
    Friend WithEvents pbProgress As ProgressBar
    Friend WithEvents lblTitle As Label
End Class

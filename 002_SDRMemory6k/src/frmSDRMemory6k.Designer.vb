<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSDRMemory6k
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
    Me.components = New System.ComponentModel.Container()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSDRMemory6k))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
    Me.MemoryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.gridMemories = New System.Windows.Forms.DataGridView()
    Me.GroupDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.FrequencyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ModeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DsSDRMemory6kBindingSource = New System.Windows.Forms.BindingSource(Me.components)
    Me.DsSDRMemory6k = New SDRMemory6k.dsSDRMemory6k()
    Me.MemoryBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
    Me.tsMain = New System.Windows.Forms.ToolStrip()
    Me.tsbtnFavorites = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnExit = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnMinimize = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnAbout = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnSetup = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnMemoryScan = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnFrequencyScan = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnAddMemory = New System.Windows.Forms.ToolStripButton()
    Me.tsbtnManageMemories = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.tsGroups = New System.Windows.Forms.ToolStrip()
    CType(Me.MemoryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gridMemories, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DsSDRMemory6kBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DsSDRMemory6k, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.MemoryBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tsMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'ToolTip1
    '
    Me.ToolTip1.ShowAlways = True
    '
    'MemoryBindingSource
    '
    Me.MemoryBindingSource.DataMember = "Memory"
    '
    'gridMemories
    '
    Me.gridMemories.AllowUserToAddRows = False
    Me.gridMemories.AllowUserToDeleteRows = False
    Me.gridMemories.AllowUserToResizeColumns = False
    Me.gridMemories.AllowUserToResizeRows = False
    Me.gridMemories.AutoGenerateColumns = False
    Me.gridMemories.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
    Me.gridMemories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.gridMemories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.FrequencyDataGridViewTextBoxColumn, Me.ModeDataGridViewTextBoxColumn})
    Me.gridMemories.DataMember = "Memories"
    Me.gridMemories.DataSource = Me.DsSDRMemory6kBindingSource
    Me.gridMemories.Location = New System.Drawing.Point(12, 54)
    Me.gridMemories.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.gridMemories.MultiSelect = False
    Me.gridMemories.Name = "gridMemories"
    Me.gridMemories.ReadOnly = True
    Me.gridMemories.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.gridMemories.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.gridMemories.Size = New System.Drawing.Size(778, 212)
    Me.gridMemories.TabIndex = 5
    '
    'GroupDataGridViewTextBoxColumn
    '
    Me.GroupDataGridViewTextBoxColumn.DataPropertyName = "Group"
    Me.GroupDataGridViewTextBoxColumn.FillWeight = 150.0!
    Me.GroupDataGridViewTextBoxColumn.HeaderText = "Group"
    Me.GroupDataGridViewTextBoxColumn.Name = "GroupDataGridViewTextBoxColumn"
    Me.GroupDataGridViewTextBoxColumn.ReadOnly = True
    Me.GroupDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.GroupDataGridViewTextBoxColumn.Width = 200
    '
    'NameDataGridViewTextBoxColumn
    '
    Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
    Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
    Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
    Me.NameDataGridViewTextBoxColumn.ReadOnly = True
    Me.NameDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.NameDataGridViewTextBoxColumn.Width = 300
    '
    'FrequencyDataGridViewTextBoxColumn
    '
    Me.FrequencyDataGridViewTextBoxColumn.DataPropertyName = "Frequency"
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle1.Format = "N6"
    DataGridViewCellStyle1.NullValue = Nothing
    Me.FrequencyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
    Me.FrequencyDataGridViewTextBoxColumn.HeaderText = "Frequency"
    Me.FrequencyDataGridViewTextBoxColumn.Name = "FrequencyDataGridViewTextBoxColumn"
    Me.FrequencyDataGridViewTextBoxColumn.ReadOnly = True
    Me.FrequencyDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.FrequencyDataGridViewTextBoxColumn.Width = 150
    '
    'ModeDataGridViewTextBoxColumn
    '
    Me.ModeDataGridViewTextBoxColumn.DataPropertyName = "Mode"
    Me.ModeDataGridViewTextBoxColumn.HeaderText = "Mode"
    Me.ModeDataGridViewTextBoxColumn.Name = "ModeDataGridViewTextBoxColumn"
    Me.ModeDataGridViewTextBoxColumn.ReadOnly = True
    Me.ModeDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
    Me.ModeDataGridViewTextBoxColumn.Width = 60
    '
    'DsSDRMemory6kBindingSource
    '
    Me.DsSDRMemory6kBindingSource.DataSource = Me.DsSDRMemory6k
    Me.DsSDRMemory6kBindingSource.Position = 0
    '
    'DsSDRMemory6k
    '
    Me.DsSDRMemory6k.DataSetName = "dsSDRMemory6k"
    Me.DsSDRMemory6k.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    '
    'tsMain
    '
    Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnFavorites, Me.tsbtnExit, Me.tsbtnMinimize, Me.tsbtnAbout, Me.tsbtnHelp, Me.tsbtnSetup, Me.tsbtnMemoryScan, Me.tsbtnFrequencyScan, Me.tsbtnAddMemory, Me.tsbtnManageMemories, Me.ToolStripSeparator1})
    Me.tsMain.Location = New System.Drawing.Point(0, 0)
    Me.tsMain.Name = "tsMain"
    Me.tsMain.Size = New System.Drawing.Size(808, 25)
    Me.tsMain.TabIndex = 6
    Me.tsMain.Text = "ToolStrip1"
    '
    'tsbtnFavorites
    '
    Me.tsbtnFavorites.Image = My.Resources.Resources.F_red
    Me.tsbtnFavorites.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnFavorites.Name = "tsbtnFavorites"
    Me.tsbtnFavorites.Size = New System.Drawing.Size(74, 22)
    Me.tsbtnFavorites.Text = "Favorites"
    Me.tsbtnFavorites.ToolTipText = "Open/Close Favorites Window"
    '
    'tsbtnExit
    '
    Me.tsbtnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnExit.Image = My.Resources.Resources.exit_red
    Me.tsbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnExit.Name = "tsbtnExit"
    Me.tsbtnExit.Size = New System.Drawing.Size(45, 22)
    Me.tsbtnExit.Text = "Exit"
    Me.tsbtnExit.ToolTipText = "Close Program"
    '
    'tsbtnMinimize
    '
    Me.tsbtnMinimize.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnMinimize.Image = My.Resources.Resources.minimize_gray
    Me.tsbtnMinimize.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnMinimize.Name = "tsbtnMinimize"
    Me.tsbtnMinimize.Size = New System.Drawing.Size(76, 22)
    Me.tsbtnMinimize.Text = "Minimize"
    Me.tsbtnMinimize.ToolTipText = "Minimize Main Window"
    '
    'tsbtnAbout
    '
    Me.tsbtnAbout.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnAbout.Image = My.Resources.Resources.info_blue
    Me.tsbtnAbout.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnAbout.Name = "tsbtnAbout"
    Me.tsbtnAbout.Size = New System.Drawing.Size(60, 22)
    Me.tsbtnAbout.Text = "About"
    Me.tsbtnAbout.ToolTipText = "Display Program Information"
    '
    'tsbtnHelp
    '
    Me.tsbtnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnHelp.Image = My.Resources.Resources.help_olive
    Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnHelp.Name = "tsbtnHelp"
    Me.tsbtnHelp.Size = New System.Drawing.Size(52, 22)
    Me.tsbtnHelp.Text = "Help"
    Me.tsbtnHelp.ToolTipText = "Display User Manual"
    '
    'tsbtnSetup
    '
    Me.tsbtnSetup.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnSetup.Image = My.Resources.Resources.tools_orange
    Me.tsbtnSetup.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnSetup.Name = "tsbtnSetup"
    Me.tsbtnSetup.Size = New System.Drawing.Size(57, 22)
    Me.tsbtnSetup.Text = "Setup"
    Me.tsbtnSetup.ToolTipText = "Open Setup Window"
    '
    'tsbtnMemoryScan
    '
    Me.tsbtnMemoryScan.Image = My.Resources.Resources.repeat_red
    Me.tsbtnMemoryScan.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnMemoryScan.Name = "tsbtnMemoryScan"
    Me.tsbtnMemoryScan.Size = New System.Drawing.Size(100, 22)
    Me.tsbtnMemoryScan.Text = "Memory Scan"
    Me.tsbtnMemoryScan.ToolTipText = "Open/Close Memory Scan Window"
    '
    'tsbtnFrequencyScan
    '
    Me.tsbtnFrequencyScan.Image = My.Resources.Resources.repeat_red
    Me.tsbtnFrequencyScan.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnFrequencyScan.Name = "tsbtnFrequencyScan"
    Me.tsbtnFrequencyScan.Size = New System.Drawing.Size(110, 22)
    Me.tsbtnFrequencyScan.Text = "Frequency Scan"
    Me.tsbtnFrequencyScan.ToolTipText = "Open/Close Frequency Scan Window"
    '
    'tsbtnAddMemory
    '
    Me.tsbtnAddMemory.Image = My.Resources.Resources.plus_yellow
    Me.tsbtnAddMemory.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnAddMemory.Name = "tsbtnAddMemory"
    Me.tsbtnAddMemory.Size = New System.Drawing.Size(49, 22)
    Me.tsbtnAddMemory.Text = "Add"
    Me.tsbtnAddMemory.ToolTipText = "Add New Memory"
    '
    'tsbtnManageMemories
    '
    Me.tsbtnManageMemories.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
    Me.tsbtnManageMemories.Image = My.Resources.Resources.M_brown
    Me.tsbtnManageMemories.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbtnManageMemories.Name = "tsbtnManageMemories"
    Me.tsbtnManageMemories.Size = New System.Drawing.Size(126, 22)
    Me.tsbtnManageMemories.Text = "Manage Memories"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
    '
    'tsGroups
    '
    Me.tsGroups.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tsGroups.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
    Me.tsGroups.Location = New System.Drawing.Point(0, 25)
    Me.tsGroups.Name = "tsGroups"
    Me.tsGroups.Size = New System.Drawing.Size(808, 25)
    Me.tsGroups.TabIndex = 7
    Me.tsGroups.Text = "ToolStrip2"
    '
    'frmSDRMemory6k
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(808, 282)
    Me.ControlBox = False
    Me.Controls.Add(Me.tsGroups)
    Me.Controls.Add(Me.tsMain)
    Me.Controls.Add(Me.gridMemories)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSDRMemory6k"
    Me.Text = "SDRMemory6k"
    CType(Me.MemoryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gridMemories, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DsSDRMemory6kBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DsSDRMemory6k, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.MemoryBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tsMain.ResumeLayout(False)
    Me.tsMain.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents ToolTip1 As ToolTip
  Friend WithEvents MemoryBindingSource As BindingSource
  Friend WithEvents tmrMain As System.Windows.Forms.Timer
  Friend WithEvents gridMemories As System.Windows.Forms.DataGridView
  Friend WithEvents colGroup As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colRXfreq As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colMode As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colVFO As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents MemoryBindingSource1 As BindingSource
  Friend WithEvents tsMain As ToolStrip
  Friend WithEvents tsGroups As ToolStrip
  Friend WithEvents tsbtnFavorites As ToolStripButton
  Friend WithEvents tsbtnAddMemory As ToolStripButton
  Friend WithEvents tsbtnExit As ToolStripButton
  Friend WithEvents tsbtnMinimize As ToolStripButton
  Friend WithEvents tsbtnAbout As ToolStripButton
  Friend WithEvents tsbtnHelp As ToolStripButton
  Friend WithEvents tsbtnSetup As ToolStripButton
  Friend WithEvents DsSDRMemory6kBindingSource As BindingSource
  Friend WithEvents DsSDRMemory6k As SDRMemory6k.dsSDRMemory6k
  Friend WithEvents tsbtnMemoryScan As ToolStripButton
  Friend WithEvents tsbtnFrequencyScan As ToolStripButton
  Friend WithEvents tsbtnManageMemories As ToolStripButton
  Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
  Friend WithEvents GroupDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
  Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
  Friend WithEvents FrequencyDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
  Friend WithEvents ModeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
End Class

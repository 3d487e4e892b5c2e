<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSetup))
        Me.btnCancelChanges = New System.Windows.Forms.Button()
        Me.btnSaveChanges = New System.Windows.Forms.Button()
        Me.chkMinimizeScanWindow = New System.Windows.Forms.CheckBox()
        Me.chkMemoryScanOnTop = New System.Windows.Forms.CheckBox()
        Me.chkFrequencyScanOnTop = New System.Windows.Forms.CheckBox()
        Me.chkCloseWithSmartSDR = New System.Windows.Forms.CheckBox()
        Me.chkMinimizeOnStartup = New System.Windows.Forms.CheckBox()
        Me.chkMinimizeFavoritesWindow = New System.Windows.Forms.CheckBox()
        Me.chkFavoritesOnTop = New System.Windows.Forms.CheckBox()
        Me.chkMinimizeOnSelect = New System.Windows.Forms.CheckBox()
        Me.chkMainOnTop = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlWarning = New System.Windows.Forms.Panel()
        Me.lblWarningText = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.udNrButtons = New System.Windows.Forms.NumericUpDown()
        Me.udButtonsPerRow = New System.Windows.Forms.NumericUpDown()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.pageOptions = New System.Windows.Forms.TabPage()
        Me.chkCanChangeTXpower = New System.Windows.Forms.CheckBox()
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox()
        Me.pnlOptions = New System.Windows.Forms.Panel()
        Me.lblOptions = New System.Windows.Forms.Label()
        Me.pageButtons = New System.Windows.Forms.TabPage()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.lblButtons = New System.Windows.Forms.Label()
        Me.pageThreshold = New System.Windows.Forms.TabPage()
        Me.pnlInstructions = New System.Windows.Forms.Panel()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.pnlMaximumThreshold = New System.Windows.Forms.Panel()
        Me.hsbScanThresholdMaximum = New System.Windows.Forms.HScrollBar()
        Me.lblScanThresholdMaximum = New System.Windows.Forms.Label()
        Me.pnlMaxThresholdTitle = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlMinimumThreshold = New System.Windows.Forms.Panel()
        Me.hsbScanThresholdMinimum = New System.Windows.Forms.HScrollBar()
        Me.lblScanThresholdMinimum = New System.Windows.Forms.Label()
        Me.pnlMinThresholdTitle = New System.Windows.Forms.Panel()
        Me.lblMinThresholdTitle = New System.Windows.Forms.Label()
        Me.pnlThreshold = New System.Windows.Forms.Panel()
        Me.lblThreshold = New System.Windows.Forms.Label()
        Me.chkSetFocus = New System.Windows.Forms.CheckBox()
        Me.txtSetFocus = New System.Windows.Forms.TextBox()
        Me.pnlWarning.SuspendLayout()
        CType(Me.udNrButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udButtonsPerRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.pageOptions.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.pageButtons.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.pageThreshold.SuspendLayout()
        Me.pnlInstructions.SuspendLayout()
        Me.pnlMaximumThreshold.SuspendLayout()
        Me.pnlMaxThresholdTitle.SuspendLayout()
        Me.pnlMinimumThreshold.SuspendLayout()
        Me.pnlMinThresholdTitle.SuspendLayout()
        Me.pnlThreshold.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelChanges
        '
        Me.btnCancelChanges.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelChanges.FlatAppearance.BorderSize = 0
        Me.btnCancelChanges.Location = New System.Drawing.Point(393, 335)
        Me.btnCancelChanges.Name = "btnCancelChanges"
        Me.btnCancelChanges.Size = New System.Drawing.Size(370, 30)
        Me.btnCancelChanges.TabIndex = 69
        Me.btnCancelChanges.Text = "Cancel Changes"
        Me.btnCancelChanges.UseVisualStyleBackColor = False
        '
        'btnSaveChanges
        '
        Me.btnSaveChanges.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveChanges.FlatAppearance.BorderSize = 0
        Me.btnSaveChanges.Location = New System.Drawing.Point(21, 335)
        Me.btnSaveChanges.Name = "btnSaveChanges"
        Me.btnSaveChanges.Size = New System.Drawing.Size(370, 30)
        Me.btnSaveChanges.TabIndex = 68
        Me.btnSaveChanges.Text = "Save Changes"
        Me.btnSaveChanges.UseVisualStyleBackColor = False
        '
        'chkMinimizeScanWindow
        '
        Me.chkMinimizeScanWindow.AutoSize = True
        Me.chkMinimizeScanWindow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMinimizeScanWindow.Location = New System.Drawing.Point(305, 100)
        Me.chkMinimizeScanWindow.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMinimizeScanWindow.Name = "chkMinimizeScanWindow"
        Me.chkMinimizeScanWindow.Size = New System.Drawing.Size(373, 22)
        Me.chkMinimizeScanWindow.TabIndex = 35
        Me.chkMinimizeScanWindow.Text = "Minimizing Main Window Minimizes Scan Window"
        Me.chkMinimizeScanWindow.UseVisualStyleBackColor = True
        '
        'chkMemoryScanOnTop
        '
        Me.chkMemoryScanOnTop.AutoSize = True
        Me.chkMemoryScanOnTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMemoryScanOnTop.Location = New System.Drawing.Point(306, 217)
        Me.chkMemoryScanOnTop.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMemoryScanOnTop.Name = "chkMemoryScanOnTop"
        Me.chkMemoryScanOnTop.Size = New System.Drawing.Size(288, 22)
        Me.chkMemoryScanOnTop.TabIndex = 34
        Me.chkMemoryScanOnTop.Text = "Memory Scan Window Always On Top"
        Me.chkMemoryScanOnTop.UseVisualStyleBackColor = True
        '
        'chkFrequencyScanOnTop
        '
        Me.chkFrequencyScanOnTop.AutoSize = True
        Me.chkFrequencyScanOnTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFrequencyScanOnTop.Location = New System.Drawing.Point(306, 246)
        Me.chkFrequencyScanOnTop.Margin = New System.Windows.Forms.Padding(5)
        Me.chkFrequencyScanOnTop.Name = "chkFrequencyScanOnTop"
        Me.chkFrequencyScanOnTop.Size = New System.Drawing.Size(305, 22)
        Me.chkFrequencyScanOnTop.TabIndex = 33
        Me.chkFrequencyScanOnTop.Text = "Frequency Scan Window Always On Top"
        Me.chkFrequencyScanOnTop.UseVisualStyleBackColor = True
        '
        'chkCloseWithSmartSDR
        '
        Me.chkCloseWithSmartSDR.AutoSize = True
        Me.chkCloseWithSmartSDR.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCloseWithSmartSDR.Location = New System.Drawing.Point(25, 132)
        Me.chkCloseWithSmartSDR.Margin = New System.Windows.Forms.Padding(5)
        Me.chkCloseWithSmartSDR.Name = "chkCloseWithSmartSDR"
        Me.chkCloseWithSmartSDR.Size = New System.Drawing.Size(245, 22)
        Me.chkCloseWithSmartSDR.TabIndex = 32
        Me.chkCloseWithSmartSDR.Text = "Close When SmartSDR Closes"
        Me.chkCloseWithSmartSDR.UseVisualStyleBackColor = True
        '
        'chkMinimizeOnStartup
        '
        Me.chkMinimizeOnStartup.AutoSize = True
        Me.chkMinimizeOnStartup.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMinimizeOnStartup.Location = New System.Drawing.Point(24, 100)
        Me.chkMinimizeOnStartup.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMinimizeOnStartup.Name = "chkMinimizeOnStartup"
        Me.chkMinimizeOnStartup.Size = New System.Drawing.Size(262, 22)
        Me.chkMinimizeOnStartup.TabIndex = 31
        Me.chkMinimizeOnStartup.Text = "Minimize Main Window on Startup"
        Me.chkMinimizeOnStartup.UseVisualStyleBackColor = True
        '
        'chkMinimizeFavoritesWindow
        '
        Me.chkMinimizeFavoritesWindow.AutoSize = True
        Me.chkMinimizeFavoritesWindow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMinimizeFavoritesWindow.Location = New System.Drawing.Point(306, 71)
        Me.chkMinimizeFavoritesWindow.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMinimizeFavoritesWindow.Name = "chkMinimizeFavoritesWindow"
        Me.chkMinimizeFavoritesWindow.Size = New System.Drawing.Size(402, 22)
        Me.chkMinimizeFavoritesWindow.TabIndex = 28
        Me.chkMinimizeFavoritesWindow.Text = "Minimizing Main Window Minimizes Favorites Window"
        Me.chkMinimizeFavoritesWindow.UseVisualStyleBackColor = True
        '
        'chkFavoritesOnTop
        '
        Me.chkFavoritesOnTop.AutoSize = True
        Me.chkFavoritesOnTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFavoritesOnTop.Location = New System.Drawing.Point(23, 246)
        Me.chkFavoritesOnTop.Margin = New System.Windows.Forms.Padding(5)
        Me.chkFavoritesOnTop.Name = "chkFavoritesOnTop"
        Me.chkFavoritesOnTop.Size = New System.Drawing.Size(257, 22)
        Me.chkFavoritesOnTop.TabIndex = 26
        Me.chkFavoritesOnTop.Text = "Favorites Window Always On Top"
        Me.chkFavoritesOnTop.UseVisualStyleBackColor = True
        '
        'chkMinimizeOnSelect
        '
        Me.chkMinimizeOnSelect.AutoSize = True
        Me.chkMinimizeOnSelect.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMinimizeOnSelect.Location = New System.Drawing.Point(24, 71)
        Me.chkMinimizeOnSelect.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMinimizeOnSelect.Name = "chkMinimizeOnSelect"
        Me.chkMinimizeOnSelect.Size = New System.Drawing.Size(256, 22)
        Me.chkMinimizeOnSelect.TabIndex = 22
        Me.chkMinimizeOnSelect.Text = "Minimize Main Window on Select"
        Me.chkMinimizeOnSelect.UseVisualStyleBackColor = True
        '
        'chkMainOnTop
        '
        Me.chkMainOnTop.AutoSize = True
        Me.chkMainOnTop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMainOnTop.Location = New System.Drawing.Point(23, 217)
        Me.chkMainOnTop.Margin = New System.Windows.Forms.Padding(5)
        Me.chkMainOnTop.Name = "chkMainOnTop"
        Me.chkMainOnTop.Size = New System.Drawing.Size(226, 22)
        Me.chkMainOnTop.TabIndex = 23
        Me.chkMainOnTop.Text = "Main Window Always On Top"
        Me.chkMainOnTop.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(694, 16)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "__________________________________________________________________________________________________"
        '
        'pnlWarning
        '
        Me.pnlWarning.BackColor = System.Drawing.Color.Yellow
        Me.pnlWarning.Controls.Add(Me.lblWarningText)
        Me.pnlWarning.Controls.Add(Me.lblWarning)
        Me.pnlWarning.Location = New System.Drawing.Point(140, 131)
        Me.pnlWarning.Name = "pnlWarning"
        Me.pnlWarning.Size = New System.Drawing.Size(455, 96)
        Me.pnlWarning.TabIndex = 19
        '
        'lblWarningText
        '
        Me.lblWarningText.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarningText.Location = New System.Drawing.Point(8, 29)
        Me.lblWarningText.Name = "lblWarningText"
        Me.lblWarningText.Size = New System.Drawing.Size(440, 62)
        Me.lblWarningText.TabIndex = 19
        Me.lblWarningText.Text = "These values will result in the favorites window being too tall for your screen.  " &
    "Increase ""Buttons per Row"" or decrease ""Number of Buttons""."
        Me.lblWarningText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWarning
        '
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(3, 5)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(444, 21)
        Me.lblWarning.TabIndex = 18
        Me.lblWarning.Text = "WARNING!"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(418, 100)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 18)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Buttons per Row"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(139, 100)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 18)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Number of Buttons"
        '
        'udNrButtons
        '
        Me.udNrButtons.Location = New System.Drawing.Point(276, 98)
        Me.udNrButtons.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udNrButtons.Name = "udNrButtons"
        Me.udNrButtons.Size = New System.Drawing.Size(57, 22)
        Me.udNrButtons.TabIndex = 1
        Me.udNrButtons.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udButtonsPerRow
        '
        Me.udButtonsPerRow.Location = New System.Drawing.Point(539, 98)
        Me.udButtonsPerRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udButtonsPerRow.Name = "udButtonsPerRow"
        Me.udButtonsPerRow.Size = New System.Drawing.Size(57, 22)
        Me.udButtonsPerRow.TabIndex = 0
        Me.udButtonsPerRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.pageOptions)
        Me.TabControl1.Controls.Add(Me.pageButtons)
        Me.TabControl1.Controls.Add(Me.pageThreshold)
        Me.TabControl1.Location = New System.Drawing.Point(21, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(742, 317)
        Me.TabControl1.TabIndex = 70
        '
        'pageOptions
        '
        Me.pageOptions.Controls.Add(Me.txtSetFocus)
        Me.pageOptions.Controls.Add(Me.chkSetFocus)
        Me.pageOptions.Controls.Add(Me.chkCanChangeTXpower)
        Me.pageOptions.Controls.Add(Me.chkAutoConnect)
        Me.pageOptions.Controls.Add(Me.chkMinimizeScanWindow)
        Me.pageOptions.Controls.Add(Me.pnlOptions)
        Me.pageOptions.Controls.Add(Me.chkMemoryScanOnTop)
        Me.pageOptions.Controls.Add(Me.chkFrequencyScanOnTop)
        Me.pageOptions.Controls.Add(Me.chkMinimizeOnSelect)
        Me.pageOptions.Controls.Add(Me.chkCloseWithSmartSDR)
        Me.pageOptions.Controls.Add(Me.Label8)
        Me.pageOptions.Controls.Add(Me.chkMinimizeOnStartup)
        Me.pageOptions.Controls.Add(Me.chkMainOnTop)
        Me.pageOptions.Controls.Add(Me.chkMinimizeFavoritesWindow)
        Me.pageOptions.Controls.Add(Me.chkFavoritesOnTop)
        Me.pageOptions.Location = New System.Drawing.Point(4, 25)
        Me.pageOptions.Name = "pageOptions"
        Me.pageOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.pageOptions.Size = New System.Drawing.Size(734, 288)
        Me.pageOptions.TabIndex = 0
        Me.pageOptions.Text = "Program Options"
        Me.pageOptions.UseVisualStyleBackColor = True
        '
        'chkCanChangeTXpower
        '
        Me.chkCanChangeTXpower.AutoSize = True
        Me.chkCanChangeTXpower.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCanChangeTXpower.Location = New System.Drawing.Point(25, 164)
        Me.chkCanChangeTXpower.Margin = New System.Windows.Forms.Padding(5)
        Me.chkCanChangeTXpower.Name = "chkCanChangeTXpower"
        Me.chkCanChangeTXpower.Size = New System.Drawing.Size(248, 22)
        Me.chkCanChangeTXpower.TabIndex = 69
        Me.chkCanChangeTXpower.Text = "Memory Can Change TX Power"
        Me.chkCanChangeTXpower.UseVisualStyleBackColor = True
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoConnect.Location = New System.Drawing.Point(306, 131)
        Me.chkAutoConnect.Margin = New System.Windows.Forms.Padding(5)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(244, 22)
        Me.chkAutoConnect.TabIndex = 68
        Me.chkAutoConnect.Text = "Automatically Connect to Radio"
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        '
        'pnlOptions
        '
        Me.pnlOptions.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlOptions.Controls.Add(Me.lblOptions)
        Me.pnlOptions.ForeColor = System.Drawing.Color.White
        Me.pnlOptions.Location = New System.Drawing.Point(17, 17)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(700, 40)
        Me.pnlOptions.TabIndex = 67
        '
        'lblOptions
        '
        Me.lblOptions.AutoSize = True
        Me.lblOptions.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptions.Location = New System.Drawing.Point(266, 9)
        Me.lblOptions.Name = "lblOptions"
        Me.lblOptions.Size = New System.Drawing.Size(169, 22)
        Me.lblOptions.TabIndex = 0
        Me.lblOptions.Text = "Program Options"
        Me.lblOptions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pageButtons
        '
        Me.pageButtons.BackColor = System.Drawing.Color.Gainsboro
        Me.pageButtons.Controls.Add(Me.pnlButtons)
        Me.pageButtons.Controls.Add(Me.pnlWarning)
        Me.pageButtons.Controls.Add(Me.Label7)
        Me.pageButtons.Controls.Add(Me.Label6)
        Me.pageButtons.Controls.Add(Me.udButtonsPerRow)
        Me.pageButtons.Controls.Add(Me.udNrButtons)
        Me.pageButtons.Location = New System.Drawing.Point(4, 25)
        Me.pageButtons.Name = "pageButtons"
        Me.pageButtons.Padding = New System.Windows.Forms.Padding(3)
        Me.pageButtons.Size = New System.Drawing.Size(734, 288)
        Me.pageButtons.TabIndex = 1
        Me.pageButtons.Text = "Favorites Buttons"
        '
        'pnlButtons
        '
        Me.pnlButtons.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlButtons.Controls.Add(Me.lblButtons)
        Me.pnlButtons.ForeColor = System.Drawing.Color.White
        Me.pnlButtons.Location = New System.Drawing.Point(17, 17)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(700, 40)
        Me.pnlButtons.TabIndex = 20
        '
        'lblButtons
        '
        Me.lblButtons.AutoSize = True
        Me.lblButtons.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblButtons.Location = New System.Drawing.Point(200, 9)
        Me.lblButtons.Name = "lblButtons"
        Me.lblButtons.Size = New System.Drawing.Size(300, 22)
        Me.lblButtons.TabIndex = 0
        Me.lblButtons.Text = "Favorites Buttons Arrangement"
        Me.lblButtons.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pageThreshold
        '
        Me.pageThreshold.Controls.Add(Me.pnlInstructions)
        Me.pageThreshold.Controls.Add(Me.pnlMaximumThreshold)
        Me.pageThreshold.Controls.Add(Me.pnlMinimumThreshold)
        Me.pageThreshold.Controls.Add(Me.pnlThreshold)
        Me.pageThreshold.Location = New System.Drawing.Point(4, 25)
        Me.pageThreshold.Name = "pageThreshold"
        Me.pageThreshold.Size = New System.Drawing.Size(734, 288)
        Me.pageThreshold.TabIndex = 2
        Me.pageThreshold.Text = "Scan Threshold"
        Me.pageThreshold.UseVisualStyleBackColor = True
        '
        'pnlInstructions
        '
        Me.pnlInstructions.BackColor = System.Drawing.Color.Wheat
        Me.pnlInstructions.Controls.Add(Me.lblInstructions)
        Me.pnlInstructions.Location = New System.Drawing.Point(17, 68)
        Me.pnlInstructions.Name = "pnlInstructions"
        Me.pnlInstructions.Size = New System.Drawing.Size(700, 79)
        Me.pnlInstructions.TabIndex = 24
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(18, 10)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(665, 59)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        Me.lblInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMaximumThreshold
        '
        Me.pnlMaximumThreshold.BackColor = System.Drawing.Color.LightBlue
        Me.pnlMaximumThreshold.Controls.Add(Me.hsbScanThresholdMaximum)
        Me.pnlMaximumThreshold.Controls.Add(Me.lblScanThresholdMaximum)
        Me.pnlMaximumThreshold.Controls.Add(Me.pnlMaxThresholdTitle)
        Me.pnlMaximumThreshold.Location = New System.Drawing.Point(372, 153)
        Me.pnlMaximumThreshold.Name = "pnlMaximumThreshold"
        Me.pnlMaximumThreshold.Size = New System.Drawing.Size(345, 115)
        Me.pnlMaximumThreshold.TabIndex = 23
        '
        'hsbScanThresholdMaximum
        '
        Me.hsbScanThresholdMaximum.Location = New System.Drawing.Point(16, 73)
        Me.hsbScanThresholdMaximum.Maximum = -24
        Me.hsbScanThresholdMaximum.Minimum = -127
        Me.hsbScanThresholdMaximum.Name = "hsbScanThresholdMaximum"
        Me.hsbScanThresholdMaximum.Size = New System.Drawing.Size(312, 17)
        Me.hsbScanThresholdMaximum.TabIndex = 72
        Me.hsbScanThresholdMaximum.Value = -33
        '
        'lblScanThresholdMaximum
        '
        Me.lblScanThresholdMaximum.BackColor = System.Drawing.SystemColors.Window
        Me.lblScanThresholdMaximum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblScanThresholdMaximum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanThresholdMaximum.Location = New System.Drawing.Point(16, 48)
        Me.lblScanThresholdMaximum.Name = "lblScanThresholdMaximum"
        Me.lblScanThresholdMaximum.Size = New System.Drawing.Size(312, 24)
        Me.lblScanThresholdMaximum.TabIndex = 3
        Me.lblScanThresholdMaximum.Text = "S9+40db"
        Me.lblScanThresholdMaximum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMaxThresholdTitle
        '
        Me.pnlMaxThresholdTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlMaxThresholdTitle.Controls.Add(Me.Label2)
        Me.pnlMaxThresholdTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMaxThresholdTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlMaxThresholdTitle.Name = "pnlMaxThresholdTitle"
        Me.pnlMaxThresholdTitle.Size = New System.Drawing.Size(345, 29)
        Me.pnlMaxThresholdTitle.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(90, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Maximum Threshold"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMinimumThreshold
        '
        Me.pnlMinimumThreshold.BackColor = System.Drawing.Color.LightBlue
        Me.pnlMinimumThreshold.Controls.Add(Me.hsbScanThresholdMinimum)
        Me.pnlMinimumThreshold.Controls.Add(Me.lblScanThresholdMinimum)
        Me.pnlMinimumThreshold.Controls.Add(Me.pnlMinThresholdTitle)
        Me.pnlMinimumThreshold.Location = New System.Drawing.Point(17, 153)
        Me.pnlMinimumThreshold.Name = "pnlMinimumThreshold"
        Me.pnlMinimumThreshold.Size = New System.Drawing.Size(349, 115)
        Me.pnlMinimumThreshold.TabIndex = 22
        '
        'hsbScanThresholdMinimum
        '
        Me.hsbScanThresholdMinimum.Location = New System.Drawing.Point(18, 73)
        Me.hsbScanThresholdMinimum.Maximum = -24
        Me.hsbScanThresholdMinimum.Minimum = -127
        Me.hsbScanThresholdMinimum.Name = "hsbScanThresholdMinimum"
        Me.hsbScanThresholdMinimum.Size = New System.Drawing.Size(312, 17)
        Me.hsbScanThresholdMinimum.TabIndex = 71
        Me.hsbScanThresholdMinimum.Value = -127
        '
        'lblScanThresholdMinimum
        '
        Me.lblScanThresholdMinimum.BackColor = System.Drawing.SystemColors.Window
        Me.lblScanThresholdMinimum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblScanThresholdMinimum.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanThresholdMinimum.Location = New System.Drawing.Point(18, 48)
        Me.lblScanThresholdMinimum.Name = "lblScanThresholdMinimum"
        Me.lblScanThresholdMinimum.Size = New System.Drawing.Size(312, 24)
        Me.lblScanThresholdMinimum.TabIndex = 3
        Me.lblScanThresholdMinimum.Text = "S9+40db"
        Me.lblScanThresholdMinimum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMinThresholdTitle
        '
        Me.pnlMinThresholdTitle.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlMinThresholdTitle.Controls.Add(Me.lblMinThresholdTitle)
        Me.pnlMinThresholdTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMinThresholdTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlMinThresholdTitle.Name = "pnlMinThresholdTitle"
        Me.pnlMinThresholdTitle.Size = New System.Drawing.Size(349, 29)
        Me.pnlMinThresholdTitle.TabIndex = 2
        '
        'lblMinThresholdTitle
        '
        Me.lblMinThresholdTitle.AutoSize = True
        Me.lblMinThresholdTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinThresholdTitle.Location = New System.Drawing.Point(94, 5)
        Me.lblMinThresholdTitle.Name = "lblMinThresholdTitle"
        Me.lblMinThresholdTitle.Size = New System.Drawing.Size(160, 19)
        Me.lblMinThresholdTitle.TabIndex = 0
        Me.lblMinThresholdTitle.Text = "Minimum Threshold"
        Me.lblMinThresholdTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlThreshold
        '
        Me.pnlThreshold.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlThreshold.Controls.Add(Me.lblThreshold)
        Me.pnlThreshold.ForeColor = System.Drawing.Color.White
        Me.pnlThreshold.Location = New System.Drawing.Point(17, 17)
        Me.pnlThreshold.Name = "pnlThreshold"
        Me.pnlThreshold.Size = New System.Drawing.Size(700, 40)
        Me.pnlThreshold.TabIndex = 21
        '
        'lblThreshold
        '
        Me.lblThreshold.AutoSize = True
        Me.lblThreshold.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThreshold.Location = New System.Drawing.Point(121, 9)
        Me.lblThreshold.Name = "lblThreshold"
        Me.lblThreshold.Size = New System.Drawing.Size(458, 22)
        Me.lblThreshold.TabIndex = 0
        Me.lblThreshold.Text = "Scan Signal Level Threshold Sensitivity Settings"
        Me.lblThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSetFocus
        '
        Me.chkSetFocus.AutoSize = True
        Me.chkSetFocus.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSetFocus.Location = New System.Drawing.Point(306, 164)
        Me.chkSetFocus.Margin = New System.Windows.Forms.Padding(5)
        Me.chkSetFocus.Name = "chkSetFocus"
        Me.chkSetFocus.Size = New System.Drawing.Size(115, 22)
        Me.chkSetFocus.TabIndex = 71
        Me.chkSetFocus.Text = "Set Focus to"
        Me.chkSetFocus.UseVisualStyleBackColor = True
        '
        'txtSetFocus
        '
        Me.txtSetFocus.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetFocus.Location = New System.Drawing.Point(419, 162)
        Me.txtSetFocus.Name = "txtSetFocus"
        Me.txtSetFocus.Size = New System.Drawing.Size(289, 26)
        Me.txtSetFocus.TabIndex = 72
        '
        'dlgSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(784, 380)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancelChanges)
        Me.Controls.Add(Me.btnSaveChanges)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup SDRMemory6k"
        Me.pnlWarning.ResumeLayout(False)
        CType(Me.udNrButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udButtonsPerRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.pageOptions.ResumeLayout(False)
        Me.pageOptions.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        Me.pageButtons.ResumeLayout(False)
        Me.pageButtons.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.pageThreshold.ResumeLayout(False)
        Me.pnlInstructions.ResumeLayout(False)
        Me.pnlMaximumThreshold.ResumeLayout(False)
        Me.pnlMaxThresholdTitle.ResumeLayout(False)
        Me.pnlMaxThresholdTitle.PerformLayout()
        Me.pnlMinimumThreshold.ResumeLayout(False)
        Me.pnlMinThresholdTitle.ResumeLayout(False)
        Me.pnlMinThresholdTitle.PerformLayout()
        Me.pnlThreshold.ResumeLayout(False)
        Me.pnlThreshold.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnCancelChanges As Button
    Friend WithEvents btnSaveChanges As Button
    Friend WithEvents chkMinimizeScanWindow As CheckBox
    Friend WithEvents chkMemoryScanOnTop As CheckBox
    Friend WithEvents chkFrequencyScanOnTop As CheckBox
    Friend WithEvents chkCloseWithSmartSDR As CheckBox
    Friend WithEvents chkMinimizeOnStartup As CheckBox
    Friend WithEvents chkMinimizeFavoritesWindow As CheckBox
    Friend WithEvents chkFavoritesOnTop As CheckBox
    Friend WithEvents chkMinimizeOnSelect As CheckBox
    Friend WithEvents chkMainOnTop As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents pnlWarning As Panel
    Friend WithEvents lblWarningText As Label
    Friend WithEvents lblWarning As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents udNrButtons As NumericUpDown
    Friend WithEvents udButtonsPerRow As NumericUpDown
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents pageOptions As TabPage
    Friend WithEvents pnlOptions As Panel
    Friend WithEvents lblOptions As Label
    Friend WithEvents pageButtons As TabPage
    Friend WithEvents pnlButtons As Panel
    Friend WithEvents lblButtons As Label
    Friend WithEvents pageThreshold As TabPage
    Friend WithEvents pnlThreshold As Panel
    Friend WithEvents lblThreshold As Label
    Friend WithEvents pnlMaximumThreshold As Panel
    Friend WithEvents lblScanThresholdMaximum As Label
    Friend WithEvents pnlMaxThresholdTitle As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents lblScanThresholdMinimum As Label
    Friend WithEvents pnlInstructions As Panel
    Friend WithEvents lblInstructions As Label
    Friend WithEvents hsbScanThresholdMaximum As HScrollBar
    Friend WithEvents pnlMinimumThreshold As Panel
    Friend WithEvents hsbScanThresholdMinimum As HScrollBar
    Friend WithEvents pnlMinThresholdTitle As Panel
    Friend WithEvents lblMinThresholdTitle As Label
    Friend WithEvents chkAutoConnect As CheckBox
    Friend WithEvents chkCanChangeTXpower As CheckBox
    Friend WithEvents txtSetFocus As TextBox
    Friend WithEvents chkSetFocus As CheckBox
End Class

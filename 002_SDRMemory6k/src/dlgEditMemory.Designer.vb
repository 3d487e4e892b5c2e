<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgEditMemory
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
        Me.cboGroup = New System.Windows.Forms.ComboBox()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblFreq = New System.Windows.Forms.Label()
        Me.grpMode = New System.Windows.Forms.GroupBox()
        Me.btnMode_RTTY = New System.Windows.Forms.Button()
        Me.btnMode_FM = New System.Windows.Forms.Button()
        Me.btnMode_SAM = New System.Windows.Forms.Button()
        Me.btnMode_DFM = New System.Windows.Forms.Button()
        Me.btnMode_NFM = New System.Windows.Forms.Button()
        Me.btnMode_DIGU = New System.Windows.Forms.Button()
        Me.btnMode_USB = New System.Windows.Forms.Button()
        Me.btnMode_DIGL = New System.Windows.Forms.Button()
        Me.btnMode_LSB = New System.Windows.Forms.Button()
        Me.btnMode_AM = New System.Windows.Forms.Button()
        Me.btnMode_CW = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.EditToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboCTCSS = New System.Windows.Forms.ComboBox()
        Me.txtOffset = New System.Windows.Forms.TextBox()
        Me.txtRTTYmark = New System.Windows.Forms.TextBox()
        Me.txtRTTYshift = New System.Windows.Forms.TextBox()
        Me.txtDIGLoffset = New System.Windows.Forms.TextBox()
        Me.txtDIGUoffset = New System.Windows.Forms.TextBox()
        Me.cboTXprofile = New System.Windows.Forms.ComboBox()
        Me.cboMicProfile = New System.Windows.Forms.ComboBox()
        Me.udFilterLow = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.udFilterHigh = New System.Windows.Forms.NumericUpDown()
        Me.grpFMsettings = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.udSquelch = New System.Windows.Forms.NumericUpDown()
        Me.btnSquelch = New System.Windows.Forms.Button()
        Me.pnlOffset = New System.Windows.Forms.Panel()
        Me.btnSimplex = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnCTCSS = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EditMemoryTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblPower = New System.Windows.Forms.Label()
        Me.udRFPower = New System.Windows.Forms.NumericUpDown()
        Me.grpFilter = New System.Windows.Forms.GroupBox()
        Me.pnlFilterButtons = New System.Windows.Forms.Panel()
        Me.btnFilter_Custom = New System.Windows.Forms.Button()
        Me.btnFilter_0 = New System.Windows.Forms.Button()
        Me.btnFilter_2 = New System.Windows.Forms.Button()
        Me.btnFilter_3 = New System.Windows.Forms.Button()
        Me.btnFilter_5 = New System.Windows.Forms.Button()
        Me.btnFilter_1 = New System.Windows.Forms.Button()
        Me.btnFilter_4 = New System.Windows.Forms.Button()
        Me.btnFilter_7 = New System.Windows.Forms.Button()
        Me.btnFilter_6 = New System.Windows.Forms.Button()
        Me.btnScanLockout = New System.Windows.Forms.Button()
        Me.lblScanLockout = New System.Windows.Forms.Label()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.grpRTTYsettings = New System.Windows.Forms.GroupBox()
        Me.lblHz1 = New System.Windows.Forms.Label()
        Me.lblHz2 = New System.Windows.Forms.Label()
        Me.lblRTTYshift = New System.Windows.Forms.Label()
        Me.lblRTTYmark = New System.Windows.Forms.Label()
        Me.grpDigitalSettings = New System.Windows.Forms.GroupBox()
        Me.lblHz4 = New System.Windows.Forms.Label()
        Me.lblHz3 = New System.Windows.Forms.Label()
        Me.lblDIGLoffset = New System.Windows.Forms.Label()
        Me.lblDIGUoffset = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboBandwidth = New System.Windows.Forms.ComboBox()
        Me.grpTXprofile = New System.Windows.Forms.GroupBox()
        Me.grpMicProfile = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpMode.SuspendLayout()
        CType(Me.udFilterLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udFilterHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFMsettings.SuspendLayout()
        CType(Me.udSquelch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOffset.SuspendLayout()
        CType(Me.udRFPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFilter.SuspendLayout()
        Me.pnlFilterButtons.SuspendLayout()
        Me.grpRTTYsettings.SuspendLayout()
        Me.grpDigitalSettings.SuspendLayout()
        Me.grpTXprofile.SuspendLayout()
        Me.grpMicProfile.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboGroup
        '
        Me.cboGroup.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboGroup.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGroup.BackColor = System.Drawing.Color.LightPink
        Me.cboGroup.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Location = New System.Drawing.Point(16, 28)
        Me.cboGroup.MaxLength = 20
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(513, 26)
        Me.cboGroup.TabIndex = 0
        Me.EditToolTip.SetToolTip(Me.cboGroup, "Select existing group from list or type in new group.")
        '
        'lblGroup
        '
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroup.Location = New System.Drawing.Point(16, 9)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(42, 16)
        Me.lblGroup.TabIndex = 1
        Me.lblGroup.Text = "Group"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.LightPink
        Me.txtName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(16, 77)
        Me.txtName.MaxLength = 20
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(361, 26)
        Me.txtName.TabIndex = 2
        Me.EditToolTip.SetToolTip(Me.txtName, "Enter description for this memory channel.")
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(16, 58)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(41, 16)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Name"
        '
        'lblFreq
        '
        Me.lblFreq.AutoSize = True
        Me.lblFreq.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreq.Location = New System.Drawing.Point(386, 71)
        Me.lblFreq.Name = "lblFreq"
        Me.lblFreq.Size = New System.Drawing.Size(42, 32)
        Me.lblFreq.TabIndex = 5
        Me.lblFreq.Text = "Freq" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(MHz)"
        Me.lblFreq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpMode
        '
        Me.grpMode.Controls.Add(Me.btnMode_RTTY)
        Me.grpMode.Controls.Add(Me.btnMode_FM)
        Me.grpMode.Controls.Add(Me.btnMode_SAM)
        Me.grpMode.Controls.Add(Me.btnMode_DFM)
        Me.grpMode.Controls.Add(Me.btnMode_NFM)
        Me.grpMode.Controls.Add(Me.btnMode_DIGU)
        Me.grpMode.Controls.Add(Me.btnMode_USB)
        Me.grpMode.Controls.Add(Me.btnMode_DIGL)
        Me.grpMode.Controls.Add(Me.btnMode_LSB)
        Me.grpMode.Controls.Add(Me.btnMode_AM)
        Me.grpMode.Controls.Add(Me.btnMode_CW)
        Me.grpMode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMode.Location = New System.Drawing.Point(16, 167)
        Me.grpMode.Name = "grpMode"
        Me.grpMode.Size = New System.Drawing.Size(227, 157)
        Me.grpMode.TabIndex = 21
        Me.grpMode.TabStop = False
        Me.grpMode.Text = "Mode"
        '
        'btnMode_RTTY
        '
        Me.btnMode_RTTY.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_RTTY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_RTTY.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_RTTY.Location = New System.Drawing.Point(146, 51)
        Me.btnMode_RTTY.Name = "btnMode_RTTY"
        Me.btnMode_RTTY.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_RTTY.TabIndex = 35
        Me.btnMode_RTTY.Text = "RTTY"
        Me.btnMode_RTTY.UseVisualStyleBackColor = False
        '
        'btnMode_FM
        '
        Me.btnMode_FM.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_FM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_FM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_FM.Location = New System.Drawing.Point(14, 111)
        Me.btnMode_FM.Name = "btnMode_FM"
        Me.btnMode_FM.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_FM.TabIndex = 34
        Me.btnMode_FM.Text = "FM"
        Me.btnMode_FM.UseVisualStyleBackColor = False
        '
        'btnMode_SAM
        '
        Me.btnMode_SAM.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_SAM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_SAM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_SAM.Location = New System.Drawing.Point(80, 81)
        Me.btnMode_SAM.Name = "btnMode_SAM"
        Me.btnMode_SAM.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_SAM.TabIndex = 33
        Me.btnMode_SAM.Text = "SAM"
        Me.btnMode_SAM.UseVisualStyleBackColor = False
        '
        'btnMode_DFM
        '
        Me.btnMode_DFM.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_DFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_DFM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_DFM.Location = New System.Drawing.Point(146, 111)
        Me.btnMode_DFM.Name = "btnMode_DFM"
        Me.btnMode_DFM.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_DFM.TabIndex = 31
        Me.btnMode_DFM.Text = "DFM"
        Me.btnMode_DFM.UseVisualStyleBackColor = False
        '
        'btnMode_NFM
        '
        Me.btnMode_NFM.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_NFM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_NFM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_NFM.Location = New System.Drawing.Point(80, 111)
        Me.btnMode_NFM.Name = "btnMode_NFM"
        Me.btnMode_NFM.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_NFM.TabIndex = 32
        Me.btnMode_NFM.Text = "NFM"
        Me.btnMode_NFM.UseVisualStyleBackColor = False
        '
        'btnMode_DIGU
        '
        Me.btnMode_DIGU.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_DIGU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_DIGU.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_DIGU.Location = New System.Drawing.Point(80, 51)
        Me.btnMode_DIGU.Name = "btnMode_DIGU"
        Me.btnMode_DIGU.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_DIGU.TabIndex = 19
        Me.btnMode_DIGU.Text = "DIGU"
        Me.btnMode_DIGU.UseVisualStyleBackColor = False
        '
        'btnMode_USB
        '
        Me.btnMode_USB.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_USB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_USB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_USB.Location = New System.Drawing.Point(80, 21)
        Me.btnMode_USB.Name = "btnMode_USB"
        Me.btnMode_USB.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_USB.TabIndex = 28
        Me.btnMode_USB.Text = "USB"
        Me.btnMode_USB.UseVisualStyleBackColor = False
        '
        'btnMode_DIGL
        '
        Me.btnMode_DIGL.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_DIGL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_DIGL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_DIGL.Location = New System.Drawing.Point(14, 51)
        Me.btnMode_DIGL.Name = "btnMode_DIGL"
        Me.btnMode_DIGL.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_DIGL.TabIndex = 18
        Me.btnMode_DIGL.Text = "DIGL"
        Me.btnMode_DIGL.UseVisualStyleBackColor = False
        '
        'btnMode_LSB
        '
        Me.btnMode_LSB.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_LSB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_LSB.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_LSB.Location = New System.Drawing.Point(14, 21)
        Me.btnMode_LSB.Name = "btnMode_LSB"
        Me.btnMode_LSB.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_LSB.TabIndex = 27
        Me.btnMode_LSB.Text = "LSB"
        Me.btnMode_LSB.UseVisualStyleBackColor = False
        '
        'btnMode_AM
        '
        Me.btnMode_AM.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_AM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_AM.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_AM.Location = New System.Drawing.Point(14, 81)
        Me.btnMode_AM.Name = "btnMode_AM"
        Me.btnMode_AM.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_AM.TabIndex = 21
        Me.btnMode_AM.Text = "AM"
        Me.btnMode_AM.UseVisualStyleBackColor = False
        '
        'btnMode_CW
        '
        Me.btnMode_CW.BackColor = System.Drawing.Color.LightGray
        Me.btnMode_CW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMode_CW.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMode_CW.Location = New System.Drawing.Point(146, 21)
        Me.btnMode_CW.Name = "btnMode_CW"
        Me.btnMode_CW.Size = New System.Drawing.Size(66, 30)
        Me.btnMode_CW.TabIndex = 24
        Me.btnMode_CW.Text = "CW"
        Me.btnMode_CW.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(16, 530)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(168, 32)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "Save Changes"
        Me.EditToolTip.SetToolTip(Me.btnSave, "Save changes & close form.")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(358, 530)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(168, 32)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.EditToolTip.SetToolTip(Me.btnCancel, "Cancel changes & close form.")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(187, 530)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(168, 32)
        Me.btnDelete.TabIndex = 19
        Me.btnDelete.Text = "Delete"
        Me.EditToolTip.SetToolTip(Me.btnDelete, "Delete current memory channel & close form.")
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cboCTCSS
        '
        Me.cboCTCSS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCTCSS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCTCSS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCTCSS.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCTCSS.FormattingEnabled = True
        Me.cboCTCSS.Location = New System.Drawing.Point(169, 69)
        Me.cboCTCSS.Name = "cboCTCSS"
        Me.cboCTCSS.Size = New System.Drawing.Size(95, 27)
        Me.cboCTCSS.TabIndex = 9
        Me.EditToolTip.SetToolTip(Me.cboCTCSS, "Select CTCSS tone from list.  (Used only if FM mode is selected.)")
        '
        'txtOffset
        '
        Me.txtOffset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffset.Location = New System.Drawing.Point(205, 25)
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.Size = New System.Drawing.Size(59, 26)
        Me.txtOffset.TabIndex = 23
        Me.txtOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditToolTip.SetToolTip(Me.txtOffset, "Enter receive frequency in MHz.")
        '
        'txtRTTYmark
        '
        Me.txtRTTYmark.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRTTYmark.Location = New System.Drawing.Point(139, 42)
        Me.txtRTTYmark.Name = "txtRTTYmark"
        Me.txtRTTYmark.Size = New System.Drawing.Size(44, 26)
        Me.txtRTTYmark.TabIndex = 39
        Me.txtRTTYmark.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditToolTip.SetToolTip(Me.txtRTTYmark, "Enter receive frequency in MHz.")
        '
        'txtRTTYshift
        '
        Me.txtRTTYshift.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRTTYshift.Location = New System.Drawing.Point(139, 88)
        Me.txtRTTYshift.Name = "txtRTTYshift"
        Me.txtRTTYshift.Size = New System.Drawing.Size(44, 26)
        Me.txtRTTYshift.TabIndex = 41
        Me.txtRTTYshift.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditToolTip.SetToolTip(Me.txtRTTYshift, "Enter receive frequency in MHz.")
        '
        'txtDIGLoffset
        '
        Me.txtDIGLoffset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIGLoffset.Location = New System.Drawing.Point(139, 42)
        Me.txtDIGLoffset.Name = "txtDIGLoffset"
        Me.txtDIGLoffset.Size = New System.Drawing.Size(44, 26)
        Me.txtDIGLoffset.TabIndex = 45
        Me.txtDIGLoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditToolTip.SetToolTip(Me.txtDIGLoffset, "Enter receive frequency in MHz.")
        '
        'txtDIGUoffset
        '
        Me.txtDIGUoffset.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDIGUoffset.Location = New System.Drawing.Point(139, 88)
        Me.txtDIGUoffset.Name = "txtDIGUoffset"
        Me.txtDIGUoffset.Size = New System.Drawing.Size(44, 26)
        Me.txtDIGUoffset.TabIndex = 43
        Me.txtDIGUoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.EditToolTip.SetToolTip(Me.txtDIGUoffset, "Enter receive frequency in MHz.")
        '
        'cboTXprofile
        '
        Me.cboTXprofile.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTXprofile.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTXprofile.BackColor = System.Drawing.SystemColors.Window
        Me.cboTXprofile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTXprofile.FormattingEnabled = True
        Me.cboTXprofile.Location = New System.Drawing.Point(14, 21)
        Me.cboTXprofile.MaxLength = 20
        Me.cboTXprofile.Name = "cboTXprofile"
        Me.cboTXprofile.Size = New System.Drawing.Size(226, 26)
        Me.cboTXprofile.TabIndex = 1
        Me.EditToolTip.SetToolTip(Me.cboTXprofile, "Select existing group from list or type in new group.")
        '
        'cboMicProfile
        '
        Me.cboMicProfile.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboMicProfile.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMicProfile.BackColor = System.Drawing.SystemColors.Window
        Me.cboMicProfile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMicProfile.FormattingEnabled = True
        Me.cboMicProfile.Location = New System.Drawing.Point(14, 21)
        Me.cboMicProfile.MaxLength = 20
        Me.cboMicProfile.Name = "cboMicProfile"
        Me.cboMicProfile.Size = New System.Drawing.Size(226, 26)
        Me.cboMicProfile.TabIndex = 1
        Me.EditToolTip.SetToolTip(Me.cboMicProfile, "Select existing group from list or type in new group.")
        '
        'udFilterLow
        '
        Me.udFilterLow.BackColor = System.Drawing.SystemColors.Control
        Me.udFilterLow.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udFilterLow.Location = New System.Drawing.Point(408, 23)
        Me.udFilterLow.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udFilterLow.Name = "udFilterLow"
        Me.udFilterLow.Size = New System.Drawing.Size(88, 26)
        Me.udFilterLow.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(338, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 32)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Low Limit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Hz)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(335, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 32)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "High Limit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Hz)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udFilterHigh
        '
        Me.udFilterHigh.BackColor = System.Drawing.SystemColors.Control
        Me.udFilterHigh.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udFilterHigh.Location = New System.Drawing.Point(405, 70)
        Me.udFilterHigh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udFilterHigh.Name = "udFilterHigh"
        Me.udFilterHigh.Size = New System.Drawing.Size(91, 26)
        Me.udFilterHigh.TabIndex = 24
        '
        'grpFMsettings
        '
        Me.grpFMsettings.Controls.Add(Me.Label2)
        Me.grpFMsettings.Controls.Add(Me.Label9)
        Me.grpFMsettings.Controls.Add(Me.udSquelch)
        Me.grpFMsettings.Controls.Add(Me.btnSquelch)
        Me.grpFMsettings.Controls.Add(Me.pnlOffset)
        Me.grpFMsettings.Controls.Add(Me.btnCTCSS)
        Me.grpFMsettings.Controls.Add(Me.txtOffset)
        Me.grpFMsettings.Controls.Add(Me.Label7)
        Me.grpFMsettings.Controls.Add(Me.cboCTCSS)
        Me.grpFMsettings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFMsettings.Location = New System.Drawing.Point(252, 167)
        Me.grpFMsettings.Name = "grpFMsettings"
        Me.grpFMsettings.Size = New System.Drawing.Size(277, 157)
        Me.grpFMsettings.TabIndex = 26
        Me.grpFMsettings.TabStop = False
        Me.grpFMsettings.Text = "FM Settings"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(110, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 32)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Squelch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Level"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udSquelch
        '
        Me.udSquelch.BackColor = System.Drawing.SystemColors.Control
        Me.udSquelch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udSquelch.Location = New System.Drawing.Point(169, 115)
        Me.udSquelch.Name = "udSquelch"
        Me.udSquelch.Size = New System.Drawing.Size(94, 26)
        Me.udSquelch.TabIndex = 35
        '
        'btnSquelch
        '
        Me.btnSquelch.BackColor = System.Drawing.Color.LightGray
        Me.btnSquelch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSquelch.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSquelch.Location = New System.Drawing.Point(15, 111)
        Me.btnSquelch.Name = "btnSquelch"
        Me.btnSquelch.Size = New System.Drawing.Size(77, 30)
        Me.btnSquelch.TabIndex = 34
        Me.btnSquelch.Text = "Squelch"
        Me.btnSquelch.UseVisualStyleBackColor = False
        '
        'pnlOffset
        '
        Me.pnlOffset.Controls.Add(Me.btnSimplex)
        Me.pnlOffset.Controls.Add(Me.btnDown)
        Me.pnlOffset.Controls.Add(Me.btnUp)
        Me.pnlOffset.Location = New System.Drawing.Point(14, 20)
        Me.pnlOffset.Name = "pnlOffset"
        Me.pnlOffset.Size = New System.Drawing.Size(135, 32)
        Me.pnlOffset.TabIndex = 33
        '
        'btnSimplex
        '
        Me.btnSimplex.BackColor = System.Drawing.Color.LightGray
        Me.btnSimplex.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSimplex.Location = New System.Drawing.Point(30, 2)
        Me.btnSimplex.Name = "btnSimplex"
        Me.btnSimplex.Size = New System.Drawing.Size(74, 30)
        Me.btnSimplex.TabIndex = 21
        Me.btnSimplex.Text = "Simplex"
        Me.btnSimplex.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.Color.LightGray
        Me.btnDown.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDown.Location = New System.Drawing.Point(0, 2)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(30, 30)
        Me.btnDown.TabIndex = 20
        Me.btnDown.Text = "-"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.LightGray
        Me.btnUp.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.Location = New System.Drawing.Point(104, 1)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(30, 30)
        Me.btnUp.TabIndex = 22
        Me.btnUp.Text = "+"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnCTCSS
        '
        Me.btnCTCSS.BackColor = System.Drawing.Color.LightGray
        Me.btnCTCSS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCTCSS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCTCSS.Location = New System.Drawing.Point(15, 66)
        Me.btnCTCSS.Name = "btnCTCSS"
        Me.btnCTCSS.Size = New System.Drawing.Size(77, 30)
        Me.btnCTCSS.TabIndex = 32
        Me.btnCTCSS.Text = "CTCSS"
        Me.btnCTCSS.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(158, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 32)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Offset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(MHz)"
        '
        'lblPower
        '
        Me.lblPower.AutoSize = True
        Me.lblPower.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower.Location = New System.Drawing.Point(16, 120)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(50, 32)
        Me.lblPower.TabIndex = 31
        Me.lblPower.Text = "Power" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Watts)"
        Me.lblPower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'udRFPower
        '
        Me.udRFPower.BackColor = System.Drawing.SystemColors.Control
        Me.udRFPower.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udRFPower.Location = New System.Drawing.Point(66, 122)
        Me.udRFPower.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udRFPower.Name = "udRFPower"
        Me.udRFPower.Size = New System.Drawing.Size(50, 26)
        Me.udRFPower.TabIndex = 32
        Me.udRFPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpFilter
        '
        Me.grpFilter.Controls.Add(Me.pnlFilterButtons)
        Me.grpFilter.Controls.Add(Me.Label4)
        Me.grpFilter.Controls.Add(Me.udFilterHigh)
        Me.grpFilter.Controls.Add(Me.Label5)
        Me.grpFilter.Controls.Add(Me.udFilterLow)
        Me.grpFilter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFilter.Location = New System.Drawing.Point(16, 330)
        Me.grpFilter.Name = "grpFilter"
        Me.grpFilter.Size = New System.Drawing.Size(510, 126)
        Me.grpFilter.TabIndex = 33
        Me.grpFilter.TabStop = False
        Me.grpFilter.Text = "Receive Filter"
        '
        'pnlFilterButtons
        '
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_Custom)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_0)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_2)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_3)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_5)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_1)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_4)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_7)
        Me.pnlFilterButtons.Controls.Add(Me.btnFilter_6)
        Me.pnlFilterButtons.Location = New System.Drawing.Point(15, 19)
        Me.pnlFilterButtons.Name = "pnlFilterButtons"
        Me.pnlFilterButtons.Size = New System.Drawing.Size(302, 92)
        Me.pnlFilterButtons.TabIndex = 34
        '
        'btnFilter_Custom
        '
        Me.btnFilter_Custom.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_Custom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_Custom.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_Custom.Location = New System.Drawing.Point(0, 60)
        Me.btnFilter_Custom.Name = "btnFilter_Custom"
        Me.btnFilter_Custom.Size = New System.Drawing.Size(300, 30)
        Me.btnFilter_Custom.TabIndex = 35
        Me.btnFilter_Custom.Text = "Custom"
        Me.btnFilter_Custom.UseVisualStyleBackColor = False
        '
        'btnFilter_0
        '
        Me.btnFilter_0.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_0.Location = New System.Drawing.Point(0, 0)
        Me.btnFilter_0.Name = "btnFilter_0"
        Me.btnFilter_0.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_0.TabIndex = 27
        Me.btnFilter_0.UseVisualStyleBackColor = False
        '
        'btnFilter_2
        '
        Me.btnFilter_2.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_2.Location = New System.Drawing.Point(150, 0)
        Me.btnFilter_2.Name = "btnFilter_2"
        Me.btnFilter_2.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_2.TabIndex = 24
        Me.btnFilter_2.UseVisualStyleBackColor = False
        '
        'btnFilter_3
        '
        Me.btnFilter_3.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_3.Location = New System.Drawing.Point(225, 0)
        Me.btnFilter_3.Name = "btnFilter_3"
        Me.btnFilter_3.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_3.TabIndex = 18
        Me.btnFilter_3.UseVisualStyleBackColor = False
        '
        'btnFilter_5
        '
        Me.btnFilter_5.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_5.Location = New System.Drawing.Point(75, 30)
        Me.btnFilter_5.Name = "btnFilter_5"
        Me.btnFilter_5.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_5.TabIndex = 34
        Me.btnFilter_5.UseVisualStyleBackColor = False
        '
        'btnFilter_1
        '
        Me.btnFilter_1.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_1.Location = New System.Drawing.Point(75, 0)
        Me.btnFilter_1.Name = "btnFilter_1"
        Me.btnFilter_1.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_1.TabIndex = 28
        Me.btnFilter_1.UseVisualStyleBackColor = False
        '
        'btnFilter_4
        '
        Me.btnFilter_4.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_4.Location = New System.Drawing.Point(0, 30)
        Me.btnFilter_4.Name = "btnFilter_4"
        Me.btnFilter_4.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_4.TabIndex = 19
        Me.btnFilter_4.UseVisualStyleBackColor = False
        '
        'btnFilter_7
        '
        Me.btnFilter_7.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_7.Location = New System.Drawing.Point(225, 30)
        Me.btnFilter_7.Name = "btnFilter_7"
        Me.btnFilter_7.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_7.TabIndex = 31
        Me.btnFilter_7.UseVisualStyleBackColor = False
        '
        'btnFilter_6
        '
        Me.btnFilter_6.BackColor = System.Drawing.Color.LightGray
        Me.btnFilter_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnFilter_6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFilter_6.Location = New System.Drawing.Point(150, 30)
        Me.btnFilter_6.Name = "btnFilter_6"
        Me.btnFilter_6.Size = New System.Drawing.Size(75, 30)
        Me.btnFilter_6.TabIndex = 32
        Me.btnFilter_6.UseVisualStyleBackColor = False
        '
        'btnScanLockout
        '
        Me.btnScanLockout.BackColor = System.Drawing.SystemColors.Control
        Me.btnScanLockout.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScanLockout.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanLockout.Location = New System.Drawing.Point(502, 122)
        Me.btnScanLockout.Name = "btnScanLockout"
        Me.btnScanLockout.Size = New System.Drawing.Size(27, 30)
        Me.btnScanLockout.TabIndex = 35
        Me.btnScanLockout.Text = "X"
        Me.btnScanLockout.UseVisualStyleBackColor = False
        '
        'lblScanLockout
        '
        Me.lblScanLockout.AutoSize = True
        Me.lblScanLockout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanLockout.Location = New System.Drawing.Point(446, 122)
        Me.lblScanLockout.Name = "lblScanLockout"
        Me.lblScanLockout.Size = New System.Drawing.Size(53, 32)
        Me.lblScanLockout.TabIndex = 36
        Me.lblScanLockout.Text = "Scan " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lockout"
        Me.lblScanLockout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFrequency
        '
        Me.txtFrequency.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(428, 77)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(101, 26)
        Me.txtFrequency.TabIndex = 37
        '
        'grpRTTYsettings
        '
        Me.grpRTTYsettings.Controls.Add(Me.lblHz1)
        Me.grpRTTYsettings.Controls.Add(Me.lblHz2)
        Me.grpRTTYsettings.Controls.Add(Me.lblRTTYshift)
        Me.grpRTTYsettings.Controls.Add(Me.txtRTTYshift)
        Me.grpRTTYsettings.Controls.Add(Me.lblRTTYmark)
        Me.grpRTTYsettings.Controls.Add(Me.txtRTTYmark)
        Me.grpRTTYsettings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRTTYsettings.Location = New System.Drawing.Point(535, 167)
        Me.grpRTTYsettings.Name = "grpRTTYsettings"
        Me.grpRTTYsettings.Size = New System.Drawing.Size(277, 157)
        Me.grpRTTYsettings.TabIndex = 38
        Me.grpRTTYsettings.TabStop = False
        Me.grpRTTYsettings.Text = "RTTY Settings"
        '
        'lblHz1
        '
        Me.lblHz1.AutoSize = True
        Me.lblHz1.Location = New System.Drawing.Point(189, 48)
        Me.lblHz1.Name = "lblHz1"
        Me.lblHz1.Size = New System.Drawing.Size(23, 16)
        Me.lblHz1.TabIndex = 47
        Me.lblHz1.Text = "Hz"
        Me.lblHz1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHz2
        '
        Me.lblHz2.AutoSize = True
        Me.lblHz2.Location = New System.Drawing.Point(189, 93)
        Me.lblHz2.Name = "lblHz2"
        Me.lblHz2.Size = New System.Drawing.Size(23, 16)
        Me.lblHz2.TabIndex = 46
        Me.lblHz2.Text = "Hz"
        Me.lblHz2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRTTYshift
        '
        Me.lblRTTYshift.AutoSize = True
        Me.lblRTTYshift.Location = New System.Drawing.Point(63, 93)
        Me.lblRTTYshift.Name = "lblRTTYshift"
        Me.lblRTTYshift.Size = New System.Drawing.Size(69, 16)
        Me.lblRTTYshift.TabIndex = 42
        Me.lblRTTYshift.Text = "RTTY Shift"
        Me.lblRTTYshift.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRTTYmark
        '
        Me.lblRTTYmark.AutoSize = True
        Me.lblRTTYmark.Location = New System.Drawing.Point(63, 47)
        Me.lblRTTYmark.Name = "lblRTTYmark"
        Me.lblRTTYmark.Size = New System.Drawing.Size(72, 16)
        Me.lblRTTYmark.TabIndex = 40
        Me.lblRTTYmark.Text = "RTTY Mark"
        Me.lblRTTYmark.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpDigitalSettings
        '
        Me.grpDigitalSettings.Controls.Add(Me.lblHz4)
        Me.grpDigitalSettings.Controls.Add(Me.lblHz3)
        Me.grpDigitalSettings.Controls.Add(Me.lblDIGLoffset)
        Me.grpDigitalSettings.Controls.Add(Me.txtDIGLoffset)
        Me.grpDigitalSettings.Controls.Add(Me.lblDIGUoffset)
        Me.grpDigitalSettings.Controls.Add(Me.txtDIGUoffset)
        Me.grpDigitalSettings.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDigitalSettings.Location = New System.Drawing.Point(534, 330)
        Me.grpDigitalSettings.Name = "grpDigitalSettings"
        Me.grpDigitalSettings.Size = New System.Drawing.Size(277, 157)
        Me.grpDigitalSettings.TabIndex = 39
        Me.grpDigitalSettings.TabStop = False
        Me.grpDigitalSettings.Text = "Digital Settings"
        '
        'lblHz4
        '
        Me.lblHz4.AutoSize = True
        Me.lblHz4.Location = New System.Drawing.Point(189, 93)
        Me.lblHz4.Name = "lblHz4"
        Me.lblHz4.Size = New System.Drawing.Size(23, 16)
        Me.lblHz4.TabIndex = 48
        Me.lblHz4.Text = "Hz"
        Me.lblHz4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHz3
        '
        Me.lblHz3.AutoSize = True
        Me.lblHz3.Location = New System.Drawing.Point(189, 47)
        Me.lblHz3.Name = "lblHz3"
        Me.lblHz3.Size = New System.Drawing.Size(23, 16)
        Me.lblHz3.TabIndex = 47
        Me.lblHz3.Text = "Hz"
        Me.lblHz3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDIGLoffset
        '
        Me.lblDIGLoffset.AutoSize = True
        Me.lblDIGLoffset.Location = New System.Drawing.Point(63, 47)
        Me.lblDIGLoffset.Name = "lblDIGLoffset"
        Me.lblDIGLoffset.Size = New System.Drawing.Size(74, 16)
        Me.lblDIGLoffset.TabIndex = 46
        Me.lblDIGLoffset.Text = "DIGL Offset"
        Me.lblDIGLoffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDIGUoffset
        '
        Me.lblDIGUoffset.AutoSize = True
        Me.lblDIGUoffset.Location = New System.Drawing.Point(63, 93)
        Me.lblDIGUoffset.Name = "lblDIGUoffset"
        Me.lblDIGUoffset.Size = New System.Drawing.Size(76, 16)
        Me.lblDIGUoffset.TabIndex = 44
        Me.lblDIGUoffset.Text = "DIGU Offset"
        Me.lblDIGUoffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(134, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 32)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Panadapter" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Width (kHz)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBandwidth
        '
        Me.cboBandwidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBandwidth.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBandwidth.FormattingEnabled = True
        Me.cboBandwidth.Location = New System.Drawing.Point(212, 122)
        Me.cboBandwidth.Name = "cboBandwidth"
        Me.cboBandwidth.Size = New System.Drawing.Size(210, 27)
        Me.cboBandwidth.TabIndex = 44
        '
        'grpTXprofile
        '
        Me.grpTXprofile.Controls.Add(Me.cboTXprofile)
        Me.grpTXprofile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTXprofile.Location = New System.Drawing.Point(16, 462)
        Me.grpTXprofile.Name = "grpTXprofile"
        Me.grpTXprofile.Size = New System.Drawing.Size(252, 60)
        Me.grpTXprofile.TabIndex = 45
        Me.grpTXprofile.TabStop = False
        Me.grpTXprofile.Text = "Transmit Profile"
        '
        'grpMicProfile
        '
        Me.grpMicProfile.Controls.Add(Me.cboMicProfile)
        Me.grpMicProfile.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMicProfile.Location = New System.Drawing.Point(274, 462)
        Me.grpMicProfile.Name = "grpMicProfile"
        Me.grpMicProfile.Size = New System.Drawing.Size(252, 60)
        Me.grpMicProfile.TabIndex = 46
        Me.grpMicProfile.TabStop = False
        Me.grpMicProfile.Text = "Microphone Profile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(126, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 32)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Tone " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Freq"
        '
        'dlgEditMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(823, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpMicProfile)
        Me.Controls.Add(Me.grpTXprofile)
        Me.Controls.Add(Me.cboBandwidth)
        Me.Controls.Add(Me.grpDigitalSettings)
        Me.Controls.Add(Me.grpRTTYsettings)
        Me.Controls.Add(Me.txtFrequency)
        Me.Controls.Add(Me.btnScanLockout)
        Me.Controls.Add(Me.grpFilter)
        Me.Controls.Add(Me.udRFPower)
        Me.Controls.Add(Me.grpFMsettings)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.grpMode)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblGroup)
        Me.Controls.Add(Me.cboGroup)
        Me.Controls.Add(Me.lblScanLockout)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPower)
        Me.Controls.Add(Me.lblFreq)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgEditMemory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SDRMemory6k -- Edit Memory"
        Me.grpMode.ResumeLayout(False)
        CType(Me.udFilterLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udFilterHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFMsettings.ResumeLayout(False)
        Me.grpFMsettings.PerformLayout()
        CType(Me.udSquelch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOffset.ResumeLayout(False)
        CType(Me.udRFPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFilter.ResumeLayout(False)
        Me.grpFilter.PerformLayout()
        Me.pnlFilterButtons.ResumeLayout(False)
        Me.grpRTTYsettings.ResumeLayout(False)
        Me.grpRTTYsettings.PerformLayout()
        Me.grpDigitalSettings.ResumeLayout(False)
        Me.grpDigitalSettings.PerformLayout()
        Me.grpTXprofile.ResumeLayout(False)
        Me.grpMicProfile.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblGroup As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblFreq As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents EditToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents grpMode As System.Windows.Forms.GroupBox
    Friend WithEvents btnMode_DIGU As System.Windows.Forms.Button
    Friend WithEvents btnMode_USB As System.Windows.Forms.Button
    Friend WithEvents btnMode_DIGL As System.Windows.Forms.Button
    Friend WithEvents btnMode_LSB As System.Windows.Forms.Button
    Friend WithEvents btnMode_AM As System.Windows.Forms.Button
    Friend WithEvents btnMode_CW As System.Windows.Forms.Button
    Friend WithEvents btnMode_FM As System.Windows.Forms.Button
    Friend WithEvents btnMode_SAM As System.Windows.Forms.Button
    Friend WithEvents btnMode_DFM As System.Windows.Forms.Button
    Friend WithEvents btnMode_NFM As System.Windows.Forms.Button
    Friend WithEvents grpFMsettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents udFilterHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents udFilterLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboCTCSS As System.Windows.Forms.ComboBox
    Friend WithEvents txtOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnSimplex As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents EditMemoryTimer As System.Windows.Forms.Timer
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents udRFPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlOffset As System.Windows.Forms.Panel
    Friend WithEvents udSquelch As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSquelch As System.Windows.Forms.Button
    Friend WithEvents grpFilter As System.Windows.Forms.GroupBox
    Friend WithEvents btnFilter_Custom As System.Windows.Forms.Button
    Friend WithEvents btnFilter_5 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_7 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_6 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_4 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_1 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_3 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_0 As System.Windows.Forms.Button
    Friend WithEvents btnFilter_2 As System.Windows.Forms.Button
    Friend WithEvents pnlFilterButtons As System.Windows.Forms.Panel
    Friend WithEvents btnScanLockout As System.Windows.Forms.Button
    Friend WithEvents lblScanLockout As System.Windows.Forms.Label
    Friend WithEvents btnCTCSS As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFrequency As System.Windows.Forms.TextBox
    Friend WithEvents btnMode_RTTY As System.Windows.Forms.Button
    Friend WithEvents grpRTTYsettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblHz1 As System.Windows.Forms.Label
    Friend WithEvents lblHz2 As System.Windows.Forms.Label
    Friend WithEvents lblRTTYshift As System.Windows.Forms.Label
    Friend WithEvents txtRTTYshift As System.Windows.Forms.TextBox
    Friend WithEvents lblRTTYmark As System.Windows.Forms.Label
    Friend WithEvents txtRTTYmark As System.Windows.Forms.TextBox
    Friend WithEvents grpDigitalSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblHz4 As System.Windows.Forms.Label
    Friend WithEvents lblHz3 As System.Windows.Forms.Label
    Friend WithEvents lblDIGLoffset As System.Windows.Forms.Label
    Friend WithEvents txtDIGLoffset As System.Windows.Forms.TextBox
    Friend WithEvents lblDIGUoffset As System.Windows.Forms.Label
    Friend WithEvents txtDIGUoffset As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboBandwidth As System.Windows.Forms.ComboBox
    Friend WithEvents grpTXprofile As System.Windows.Forms.GroupBox
    Friend WithEvents cboTXprofile As System.Windows.Forms.ComboBox
    Friend WithEvents grpMicProfile As System.Windows.Forms.GroupBox
    Friend WithEvents cboMicProfile As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemoryScan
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udScanDelay = New System.Windows.Forms.NumericUpDown()
        Me.cboScanGroup = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udScanSpeed = New System.Windows.Forms.NumericUpDown()
        Me.btnStartStop = New System.Windows.Forms.Button()
        Me.pbSignalLevel = New System.Windows.Forms.ProgressBar()
        Me.tbThreshold = New System.Windows.Forms.TrackBar()
        Me.cboSlice = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tmrScan = New System.Windows.Forms.Timer(Me.components)
        Me.tipThreshold = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.udScanDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udScanSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(583, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Delay"
        '
        'udScanDelay
        '
        Me.udScanDelay.DecimalPlaces = 1
        Me.udScanDelay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udScanDelay.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udScanDelay.Location = New System.Drawing.Point(586, 21)
        Me.udScanDelay.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.udScanDelay.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udScanDelay.Name = "udScanDelay"
        Me.udScanDelay.Size = New System.Drawing.Size(47, 22)
        Me.udScanDelay.TabIndex = 17
        Me.udScanDelay.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'cboScanGroup
        '
        Me.cboScanGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboScanGroup.FormattingEnabled = True
        Me.cboScanGroup.Location = New System.Drawing.Point(286, 21)
        Me.cboScanGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboScanGroup.Name = "cboScanGroup"
        Me.cboScanGroup.Size = New System.Drawing.Size(226, 24)
        Me.cboScanGroup.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Group"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(519, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Speed"
        '
        'udScanSpeed
        '
        Me.udScanSpeed.DecimalPlaces = 1
        Me.udScanSpeed.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udScanSpeed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udScanSpeed.Location = New System.Drawing.Point(522, 21)
        Me.udScanSpeed.Maximum = New Decimal(New Integer() {100, 0, 0, 65536})
        Me.udScanSpeed.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udScanSpeed.Name = "udScanSpeed"
        Me.udScanSpeed.Size = New System.Drawing.Size(47, 22)
        Me.udScanSpeed.TabIndex = 13
        Me.udScanSpeed.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'btnStartStop
        '
        Me.btnStartStop.BackColor = System.Drawing.Color.PaleGreen
        Me.btnStartStop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartStop.Location = New System.Drawing.Point(12, 11)
        Me.btnStartStop.Name = "btnStartStop"
        Me.btnStartStop.Size = New System.Drawing.Size(44, 36)
        Me.btnStartStop.TabIndex = 12
        Me.btnStartStop.Text = "Start"
        Me.btnStartStop.UseVisualStyleBackColor = False
        '
        'pbSignalLevel
        '
        Me.pbSignalLevel.Location = New System.Drawing.Point(62, 35)
        Me.pbSignalLevel.Maximum = 1430
        Me.pbSignalLevel.Name = "pbSignalLevel"
        Me.pbSignalLevel.Size = New System.Drawing.Size(204, 10)
        Me.pbSignalLevel.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbSignalLevel.TabIndex = 11
        '
        'tbThreshold
        '
        Me.tbThreshold.Location = New System.Drawing.Point(53, 9)
        Me.tbThreshold.Maximum = 1430
        Me.tbThreshold.Name = "tbThreshold"
        Me.tbThreshold.Size = New System.Drawing.Size(224, 45)
        Me.tbThreshold.TabIndex = 10
        Me.tbThreshold.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'cboSlice
        '
        Me.cboSlice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSlice.FormattingEnabled = True
        Me.cboSlice.Location = New System.Drawing.Point(648, 20)
        Me.cboSlice.Name = "cboSlice"
        Me.cboSlice.Size = New System.Drawing.Size(40, 24)
        Me.cboSlice.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(645, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Slice"
        '
        'tmrScan
        '
        '
        'frmMemoryScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 59)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboSlice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.udScanDelay)
        Me.Controls.Add(Me.cboScanGroup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.udScanSpeed)
        Me.Controls.Add(Me.btnStartStop)
        Me.Controls.Add(Me.pbSignalLevel)
        Me.Controls.Add(Me.tbThreshold)
        Me.Name = "frmMemoryScan"
        Me.Text = "frmMemoryScan"
        CType(Me.udScanDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udScanSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udScanDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboScanGroup As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udScanSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnStartStop As System.Windows.Forms.Button
    Friend WithEvents pbSignalLevel As System.Windows.Forms.ProgressBar
    Friend WithEvents tbThreshold As System.Windows.Forms.TrackBar
    Friend WithEvents cboSlice As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tmrScan As System.Windows.Forms.Timer
    Friend WithEvents tipThreshold As System.Windows.Forms.ToolTip
End Class

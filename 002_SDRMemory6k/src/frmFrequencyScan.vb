''' <summary>
''' Steps a chosen radio slice through a frequency range on a timer, holding on any frequency whose
''' S-meter reading is above a threshold, and keeps the scan settings. Load restores the settings
''' into the controls, fills the slice list and starts the timer. Each tick turns the timer off,
''' checks the limit boxes, tunes the next frequency while ScanActive is set, then turns the timer
''' back on. The field f carries the frequency from tick to tick, and the ScanActive setter keeps
''' the start/stop button in line with LimitsOK. Closing stops the timer, writes the control values
''' back and saves the settings file.
''' </summary>
Public Class frmFrequencyScan

    Private IsFormLoad As Boolean = True     'True until form Load has finished
    Private propScanActive As Boolean = False
    ''' <summary>
    ''' Frequency the next active tick will tune, in the unit of the limit boxes.
    ''' </summary>
    Private f As Double = FrequencyScanLowLimit
    ''' <summary>
    ''' Slice letter handed to SelectSlice, taken from the first character of the combo text.
    ''' </summary>
    Private ScanSlice As Char = ChrW(0)

    Private Sub frmFrequencyScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'Disable timer
        tmrScan.Enabled = False

        '---------------
        ' SAVE SETTINGS
        '---------------
        FrequencyScanWindowPosition = Location
        FrequencyScanThreshold = tbThreshold.Value
        FrequencyScanDelay = udScanDelay.Value
        FrequencyScanSpeed = udScanSpeed.Value
        ' Text that is not a number is stored as 0, which LimitsOK then rejects.
        If IsNumeric(txtLowLimit.Text) Then
            FrequencyScanLowLimit = Double.Parse(txtLowLimit.Text)
        Else
            FrequencyScanLowLimit = 0D
        End If
        If IsNumeric(txtHighLimit.Text) Then
            FrequencyScanHighLimit = Double.Parse(txtHighLimit.Text)
        Else
            FrequencyScanHighLimit = 0D
        End If
        FrequencyScanStepSize = udStepSize.Value
        Dim errMsg As String = ""
        ' On failure errMsg carries the reason into the message box.
        If Not SaveXMLdata(SettingsDataFile, dsSettings, errMsg) Then
            MsgBox("Error saving settings data!" _
                             & vbCrLf & vbCrLf _
                             & errMsg, _
                             MsgBoxStyle.Critical, _
                             "SETTINGS FILE ERROR!")
        End If

        ' A switch to the memory scan closes this window after ScanType names that scan.
        If ScanType = enumScanType.FrequencyScan Then ScanType = enumScanType.ScanOff
    End Sub

    Private Sub frmFrequencyScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' While this is True, the Scroll and delay handlers leave the stored settings alone as the
        ' controls are filled.
        IsFormLoad = True

        SetWindowPosition(FrequencyScanWindowPosition, Me)
        TopMost = FrequencyScanWindowAlwaysOnTop
        Text = "SDRMemory by N0CALL (v" & MyInfo.Version & ") -- Frequency Scan"
        ScanActive = False

        '-----------------------------------------
        ' LOAD LATEST FREQ. SCAN SETTINGS FROM DB
        '-----------------------------------------

        txtLowLimit.Text = Format(FrequencyScanLowLimit, "0.000###")
        txtHighLimit.Text = Format(FrequencyScanHighLimit, "0.000###")
        ' The trackbar range must be set before Value is assigned, and the clamp below keeps a
        ' stored value inside it. For example, a stored -130 with a minimum of -120 loads as -120.
        ScaleThresholdControls()

        'Enforce threshold control limits when loading data
        Select Case FrequencyScanThreshold
            Case Is < ScanThresholdMinimum
                tbThreshold.Value = ScanThresholdMinimum
            Case Is > ScanThresholdMaximum
                tbThreshold.Value = ScanThresholdMaximum
            Case Else
                tbThreshold.Value = FrequencyScanThreshold
        End Select

        udScanDelay.Value = FrequencyScanDelay
        udScanSpeed.Value = FrequencyScanSpeed
        udStepSize.Value = FrequencyScanStepSize

        '-----------------
        ' POPULATE SLICES
        '-----------------
        cboSlice.Items.Clear()
        Dim Slices As String() = SSDR.ListOfSlices
        For i As Integer = 0 To Slices.Length - 1
            ' Each slice name is cut to its first character, since ScanSlice holds a single Char.
            Slices(i) = Strings.Left(Slices(i), 1)
        Next i
        cboSlice.Items.AddRange(Slices)

        '--------------------
        ' SET SLICE LIST IDX
        '--------------------
        cboSlice.SelectedIndex = 0

        '---------------------
        ' SET TIMER INTERVALS
        '---------------------
        tmrScan.Interval = 1000 * FrequencyScanSpeed  'convert sec to msec
        tmrScan.Enabled = True

        IsFormLoad = False

    End Sub

    Private ReadOnly Property LimitsOK As Boolean
        Get
            ' Reads the stored settings rather than the text boxes. For example, 14.0 to 14.35
            ' with step 5 passes, while equal limits fail.
            Return FrequencyScanLowLimit > 0 And
                FrequencyScanHighLimit > 0 And
                FrequencyScanStepSize > 0 And
                FrequencyScanLowLimit < FrequencyScanHighLimit
        End Get
    End Property

    Private Property ScanActive As Boolean
        Get
            Return propScanActive
        End Get
        Set(value As Boolean)
            propScanActive = value
            ' With bad limits the button shows red with no text, whatever value was stored.
            If Not LimitsOK Then
                btnStartStop.BackColor = Color.Red
                btnStartStop.Text = ""
            Else
                If value Then
                    ' Starting again puts f back at the low limit if it lies outside the current
                    ' range.
                    If f < FrequencyScanLowLimit Or f > FrequencyScanHighLimit Then f = FrequencyScanLowLimit
                    btnStartStop.BackColor = Color.PaleGreen
                    btnStartStop.Text = "Stop"
                Else
                    btnStartStop.BackColor = Color.Pink
                    btnStartStop.Text = "Start"
                End If
            End If
        End Set
    End Property

    Private Sub btnStartStop_Click(sender As Object, e As EventArgs) Handles btnStartStop.Click
        ScanActive = Not ScanActive
    End Sub

    Private Sub cboSlice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSlice.SelectedIndexChanged
        ScanSlice = cboSlice.Text
    End Sub

    Private Sub tbThreshold_Scroll(sender As Object, e As EventArgs) _
        Handles tbThreshold.Scroll

        ' Tooltip shows the threshold in S units.
        tipThreshold.SetToolTip(Me.Controls("tbThreshold"), dBmToSUnits(tbThreshold.Value))
        If Not IsFormLoad Then FrequencyScanThreshold = tbThreshold.Value

    End Sub

    Private Sub tmrScan_Tick(sender As Object, e As EventArgs) _
        Handles tmrScan.Tick

        ' Off during the tick so no further ticks arrive while the hold loop waits.
        tmrScan.Enabled = False

        Dim errMsg As String = ""
        SSDR.CheckRadioConnection(errMsg)

        ' Rescale the controls when the threshold range has been flagged as changed.
        If ScanThresholdMinimumChanged Or ScanThresholdMaximumChanged Then ScaleThresholdControls()
        DisplaySignalLevel(CInt(SSDR.SMeter))

        btnStartStop.Enabled = LimitsOK

        ' Empty boxes become "0.0", so the checks below see a number that fails the > 0 test and
        ' paints the box pink.
        If txtLowLimit.Text = "" Then txtLowLimit.Text = "0.0"
        If txtHighLimit.Text = "" Then txtHighLimit.Text = "0.0"

        Dim LowLimitOK As Boolean = txtLowLimit.Text.Length > 0 AndAlso
            IsNumeric(txtLowLimit.Text) AndAlso
            CDbl(txtLowLimit.Text) > 0

        Dim HighLimitOK As Boolean = txtHighLimit.Text.Length > 0 AndAlso
            IsNumeric(txtHighLimit.Text) AndAlso
            CDbl(txtHighLimit.Text) > 0

        ' A box turns pink when it is invalid or when both are valid but low exceeds high. For
        ' example, low 14.35 with high 14.0 paints both boxes pink.
        If Not LowLimitOK Then txtLowLimit.BackColor = Color.Pink _
        Else If HighLimitOK AndAlso CDbl(txtLowLimit.Text) > CDbl(txtHighLimit.Text) Then txtLowLimit.BackColor = Color.Pink _
        Else txtLowLimit.BackColor = Color.White

        If Not HighLimitOK Then txtHighLimit.BackColor = Color.Pink _
        Else If LowLimitOK AndAlso Double.Parse(txtLowLimit.Text) > Double.Parse(txtHighLimit.Text) Then txtHighLimit.BackColor = Color.Pink _
        Else txtHighLimit.BackColor = Color.White

        ' Forces the scan off when the limits fail; the assignment also repaints the button.
        ScanActive = ScanActive And LimitsOK

        If ScanActive Then

            ' Wraps before tuning. With low 14.0, high 14.01 and step 5, the scan tunes 14.0,
            ' 14.005 and 14.01; the next value, 14.015, is reset to 14.0 and is never tuned.
            If f > Double.Parse(txtHighLimit.Text) Then f = Double.Parse(txtLowLimit.Text)

            ' SELECT FREQ
            ScanFrequency(f)
            ' Stays on this frequency while the meter reads above the threshold, waiting the delay
            ' between readings, until the scan is stopped or the window closes.
            While ScanActive AndAlso Not IsDisposed AndAlso tbThreshold.Value < SSDR.SMeter
                DisplaySignalLevel(CInt(SSDR.SMeter))
                TimeDelay(udScanDelay.Value, True)
                ' A frequency differing from f means something else retuned the slice.
                If SSDR.MySlice.Freq <> f Then
                    'user has manually changed frequency: stop scanning.
                    ScanActive = False
                End If
            End While

            'Increment step size
            ' Kept on the 1 Hz grid, so repeated steps do not drift past the high limit.
            f = Math.Round(f + udStepSize.Value / 1000, 6)

        End If

        ' The window may have closed while the tick waited; its scan then stays off.
        tmrScan.Enabled = Not IsDisposed

    End Sub

    Private Sub txtLimit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        txtLowLimit.KeyPress, txtHighLimit.KeyPress

        ' Only digits, the point and backspace get through; every other key is swallowed, and
        ' IsNumeric judges what remains.
        Select Case e.KeyChar
            Case "0"c To "9"c  'decimal digits
            Case "."c 'decimal point
            Case ControlChars.Back  'backspace
            Case Else   'not valid input
                e.Handled = True
        End Select

    End Sub

    Private Sub txtLowLimit_TextChanged(sender As Object, e As EventArgs) Handles txtLowLimit.TextChanged
        ' Each edit updates the stored limit read by LimitsOK and stops the scan.
        If Not IsNumeric(txtLowLimit.Text) Then
            FrequencyScanLowLimit = 0D
        Else
            FrequencyScanLowLimit = Double.Parse(txtLowLimit.Text)
        End If
        ScanActive = False
    End Sub

    Private Sub txtHighLimit_TextChanged(sender As Object, e As EventArgs) Handles txtHighLimit.TextChanged
        If Not IsNumeric(txtHighLimit.Text) Then
            FrequencyScanHighLimit = 0D
        Else
            FrequencyScanHighLimit = Double.Parse(txtHighLimit.Text)
        End If
        ScanActive = False
    End Sub

    Private Sub udScanDelay_ValueChanged(sender As Object, e As EventArgs) Handles udScanDelay.ValueChanged
        ' Not stored during Load, when the control is being filled from the setting itself.
        If Not IsFormLoad Then FrequencyScanDelay = udScanDelay.Value
    End Sub

    Private Sub udScanSpeed_ValueChanged(sender As Object, e As EventArgs) Handles udScanSpeed.ValueChanged
        ' Takes effect at once, also during Load.
        tmrScan.Interval = 1000 * udScanSpeed.Value
    End Sub

    ''' <summary>
    ''' Selects ScanSlice, then sets its frequency; any exception gives False, and the tick ignores
    ''' the result.
    ''' </summary>
    Private Function ScanFrequency(RXfreq As Double) As Boolean

        Try
            'SET SLICE
            Dim errMsg As String = ""
            SSDR.SelectSlice(ScanSlice, errMsg)

            'SET RECEIVE FREQUENCY
            SSDR.MySlice.Freq = RXfreq

            'SUCCESS!
            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Maps a reading onto the bar as an offset from the threshold minimum, clamped at both ends.
    ''' For example, with a range of -120 to -20, a reading of -70 fills 50 of 100.
    ''' </summary>
    Private Sub DisplaySignalLevel(SMeter As Integer)
        Select Case SMeter
            Case Is < ScanThresholdMinimum
                pbSignalLevel.Value = pbSignalLevel.Minimum
            Case Is > ScanThresholdMaximum
                pbSignalLevel.Value = pbSignalLevel.Maximum
            Case Else
                pbSignalLevel.Value = SMeter - ScanThresholdMinimum
        End Select
    End Sub

    Private Sub ScaleThresholdControls()
        With tbThreshold
            .Minimum = ScanThresholdMinimum
            .Maximum = ScanThresholdMaximum
        End With
        With pbSignalLevel
            .Minimum = 0
            ' The bar runs from 0 across the same span as the trackbar, matching the offset used
            ' in DisplaySignalLevel.
            .Maximum = tbThreshold.Maximum - tbThreshold.Minimum
        End With
    End Sub

End Class

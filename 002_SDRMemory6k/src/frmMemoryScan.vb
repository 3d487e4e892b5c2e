''' <summary>
''' Memory scanner window that steps a radio slice through stored memories and holds on a memory
''' while the signal is above a threshold. Each timer tick reads the S-meter, moves to the next row
''' of drScan, selects it on the chosen slice and waits while the signal stays above the trackbar
''' value. drScan is rebuilt from the chosen group when the group changes and when scanning starts.
''' IsFormLoad stops control events raised during Load from overwriting saved settings, and closing
''' writes the settings back to the XML file.
''' </summary>
Public Class frmMemoryScan


#Region "Form Events"

    ''' <summary>
    ''' Stop the timer first so no tick runs during saving; restoring Normal state makes Location
    ''' the restored position, not minimized or maximized coordinates.
    ''' </summary>
    Private Sub frmMemoryScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tmrScan.Enabled = False
        WindowState = FormWindowState.Normal
        MemoryScanWindowPosition = Location
        MemoryScanGroup = cboScanGroup.Text
        MemoryScanThreshold = tbThreshold.Value
        MemoryScanDelay = CSng(udScanDelay.Value)
        MemoryScanSpeed = CSng(udScanSpeed.Value)
        Dim ErrMsg As String = ""
        If SaveXMLdata(SettingsDataFile, dsSettings, ErrMsg) = False Then
            MsgBox("Error saving settings data!" & vbNewLine & vbNewLine & ErrMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "SETTINGS FILE ERROR!")
        End If
        ' A switch to the frequency scan closes this window after ScanType names that scan.
        If ScanType = enumScanType.MemoryScan Then ScanType = enumScanType.ScanOff
    End Sub

    Private Sub frmMemoryScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Slices() As String
        IsFormLoad = True
        SetWindowPosition(MemoryScanWindowPosition, Me)
        TopMost = MemoryScanWindowAlwaysOnTop
        WindowState = FormWindowState.Normal
        Text = "SDRMemory6k by FENVEVIK (v" & MyInfo.Version & ") -- Memory Scan"
        ScanActive = False
        cboSlice.Items.Clear()
        Slices = SSDR.ListOfSlices
        For i As Integer = 0 To Slices.Length - 1
            Slices(i) = Strings.Left(Slices(i), 1)
        Next
        cboSlice.Items.AddRange(Slices)
        ' Selecting index 0 raises cboSlice_SelectedIndexChanged, which sets ScanSlice before the
        ' first tick.
        cboSlice.SelectedIndex = 0
        pbSignalLevel.Minimum = 0
        ' The bar shows level above the minimum; for instance a minimum of -130, a maximum of -20
        ' and a reading of -73 give a 0..110 range showing 57.
        pbSignalLevel.Maximum = ScanThresholdMaximum - ScanThresholdMinimum
        PopulateScanGroups()
        cboScanGroup.SelectedItem = MemoryScanGroup
        ' Loads rows here too, since setting SelectedItem may not raise SelectedIndexChanged.
        GetMemoriesToScan(drScan)

        'Set the scan threshold minimum and maximum
        tbThreshold.Minimum = ScanThresholdMinimum
        tbThreshold.Maximum = ScanThresholdMaximum

        'Make sure the actual scan threshold stays inside the max/min.
        Select Case MemoryScanThreshold
            Case Is < ScanThresholdMinimum
                tbThreshold.Value = ScanThresholdMinimum
            Case Is > ScanThresholdMaximum
                tbThreshold.Value = ScanThresholdMaximum
            Case Else
                tbThreshold.Value = MemoryScanThreshold
        End Select


        udScanDelay.Value = CDec(MemoryScanDelay)
        udScanSpeed.Value = CDec(MemoryScanSpeed)
        IsFormLoad = False
        ' Seconds to milliseconds, e.g. 0.5 gives 500.
        tmrScan.Interval = CInt(1000 * MemoryScanSpeed)
        tmrScan.Enabled = True
    End Sub

    Private Sub btnStartStop_Click(sender As Object, e As EventArgs) Handles btnStartStop.Click
        ' Going through the property updates the button and, on start, reloads drScan.
        ScanActive = Not ScanActive
    End Sub

    Private Sub cboScanGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboScanGroup.SelectedIndexChanged
        ' A group change always stops scanning; during Load IsFormLoad keeps the saved group name.
        ScanActive = False
        If IsFormLoad = False Then
            MemoryScanGroup = cboScanGroup.Text
        End If
        Dim ErrMsg As String = ""
        If Not GetMemoriesToScan(drScan, ErrMsg) Then
            MsgText = "An error occurred while getting the list of memories to scan!" & vbNewLine & vbNewLine & "ERROR:  " & ErrMsg
            MsgCaption = "ERROR GETTING MEMORIES TO SCAN"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, Nothing, 440, Me.Handle, Nothing)
        End If
    End Sub

    Private Sub cboSlice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSlice.SelectedIndexChanged
        ScanSlice = cboSlice.Text
    End Sub

    Private Sub tbThreshold_Scroll(sender As Object, e As EventArgs) Handles tbThreshold.Scroll
        ' Tooltip shows the threshold converted to S units.
        tipThreshold.SetToolTip(Controls("tbThreshold"), dBmToSUnits(tbThreshold.Value))
        If Not IsFormLoad Then
            MemoryScanThreshold = tbThreshold.Value
        End If
    End Sub


    Private Sub tmrScan_Tick(sender As Object, e As EventArgs) Handles tmrScan.Tick
        ' Disabled so no new tick can start while the wait loop below is still running.
        tmrScan.Enabled = False

        'Make sure we are connected before we scan
        Dim ErrMsg As String = ""
        SSDR.CheckRadioConnection(ErrMsg)
        'Display the signal level.
        DisplaySignalLevel(CInt(SSDR.SMeter))

        If IsNothing(drScan) = False Then
            If ScanActive = True And drScan.Length > 0 Then
                ' Wraps to the first row after the last; with 5 rows, 4 becomes 0. MemoryNr starts
                ' at 0, so the first tick selects row 1, and Mod keeps the index valid if the row
                ' count has shrunk.
                MemoryNr = (MemoryNr + 1) Mod drScan.Length
                ErrMsg = ""
                SelectMemory(drScan(MemoryNr), CChar(ScanSlice), ErrMsg)

                'Wait until the signal level drops, the scan is stopped or the window closes
                Do While ScanActive AndAlso Not IsDisposed AndAlso tbThreshold.Value < SignalLevel
                    TimeDelay(udScanDelay.Value, True)
                Loop
            End If
        End If
        ' The window may have closed while the tick waited; its scan then stays off.
        tmrScan.Enabled = Not IsDisposed
    End Sub

    Private Sub udScanDelay_ValueChanged(sender As Object, e As EventArgs) Handles udScanDelay.ValueChanged
        If IsFormLoad = False Then
            MemoryScanDelay = CSng(udScanDelay.Value)
        End If
    End Sub

    Private Sub udScanSpeed_ValueChanged(sender As Object, e As EventArgs) Handles udScanSpeed.ValueChanged
        ' Takes effect at once, but MemoryScanSpeed is only stored when the window closes.
        tmrScan.Interval = CInt(1000 * udScanSpeed.Value)
    End Sub

#End Region

#Region "Properties"

    Private propScanActive As Boolean = False

    Private ScanRow As Boolean
    ''' <summary>
    ''' Unlocked memories of the chosen group in ascending frequency; Nothing when no group is
    ''' chosen.
    ''' </summary>
    Private drScan() As DataRow

    ''' <summary>
    ''' Setting True re-reads drScan so edits to memories apply when a scan starts.
    ''' </summary>
    Private Property ScanActive As Boolean
        Get
            Return propScanActive
        End Get
        Set(value As Boolean)
            propScanActive = value
            If value = True Then
                GetMemoriesToScan(drScan)
                btnStartStop.BackColor = Color.PaleGreen
                btnStartStop.Text = "Stop"
            Else
                btnStartStop.BackColor = Color.Pink
                btnStartStop.Text = "Start"
            End If
        End Set
    End Property


    ''' <summary>
    ''' Index into drScan of the memory last selected.
    ''' </summary>
    Private MemoryNr As Integer = 0
    Private IsFormLoad As Boolean = True     'True until form Load has finished
    Private ScanSlice As String = Nothing

    ''' <summary>
    ''' Besides returning the raw reading, it moves the progress bar and repaints the form so the
    ''' display stays current during the wait loop.
    ''' </summary>
    Private ReadOnly Property SignalLevel As Single
        Get
            Dim rxLevel As Single = SSDR.SMeter

            Select Case rxLevel
                Case Is < tbThreshold.Minimum
                    pbSignalLevel.Value = pbSignalLevel.Minimum
                Case Is > ScanThresholdMaximum
                    pbSignalLevel.Value = pbSignalLevel.Maximum
                Case Else
                    pbSignalLevel.Value = CInt(rxLevel - ScanThresholdMinimum)
            End Select
            Me.Refresh()
            Return rxLevel
        End Get
    End Property


#End Region

#Region "Private Methods"

    ''' <summary>
    ''' An empty group gives Nothing and True; ALL_GROUPS drops the group condition. Quotes are
    ''' doubled for DataTable filter syntax, so O'Hare becomes 'O''Hare'. On an exception the
    ''' message goes to ErrMsg and False is returned.
    ''' </summary>
    Private Function GetMemoriesToScan(ByRef dr() As DataRow, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            If MemoryScanGroup = "" Then
                dr = Nothing
                Return True
            End If

            Dim MemoryFilter As String = ""
            If MemoryScanGroup = ALL_GROUPS Then
                MemoryFilter = "ScanLockout = False"
            Else
                MemoryFilter = "Group = '" & MemoryScanGroup.Replace("'", "''") & "' AND ScanLockout = False"
            End If
            dr = dsMemories.Tables("Memories").Select(MemoryFilter, "Frequency ASC")
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ALL_GROUPS is always the first entry; errors from GetMyMemories are not reported here.
    ''' </summary>
    Private Sub PopulateScanGroups()
        cboScanGroup.Items.Clear()
        cboScanGroup.Items.Add(ALL_GROUPS)

        Dim mymemories As New List(Of strucMemory)
        Dim ErrMsg As String = ""
        GetMyMemories(dsMemories, mymemories, ErrMsg)
        cboScanGroup.Items.AddRange(GetGroups(mymemories).ToArray)
    End Sub

    ''' <summary>
    ''' Values below the minimum or above the maximum pin the bar to its ends so Value stays in
    ''' range.
    ''' </summary>
    Private Sub DisplaySignalLevel(SMeter As Integer)
        'Display the signal level on the progress bar.
        Select Case SMeter
            Case Is < ScanThresholdMinimum
                pbSignalLevel.Value = pbSignalLevel.Minimum
            Case Is > ScanThresholdMaximum
                pbSignalLevel.Value = pbSignalLevel.Maximum
            Case Else
                pbSignalLevel.Value = SMeter - ScanThresholdMinimum
        End Select
    End Sub

#End Region

#Region "Public Subs"
    ''' <summary>
    ''' Called when groups change elsewhere; clearing MemoryScanGroup leaves drScan empty until a
    ''' group is chosen again.
    ''' </summary>
    Public Sub GroupsChanged()
        ScanActive = False
        PopulateScanGroups()
        MemoryScanGroup = ""
    End Sub
#End Region

End Class

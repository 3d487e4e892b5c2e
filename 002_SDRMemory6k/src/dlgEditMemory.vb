''' <summary>
''' Implements the dialog that adds a new radio memory or edits an existing one, keeping a working
''' strucMemory (memEdit) in step with the form's controls. On load it fills the pick lists from the
''' memory, setup and radio data, then loads memEdit from the Memories row named by EditRec, or from
''' the current slice state for a new memory, and shows it with DisplayMemory. While
''' DisplayingMemory is set, the change handlers do not copy control values back into memEdit. After
''' that, each control edit writes straight into memEdit, and a 100 ms timer keeps validation
''' colours, Save enablement, mode panels and filter highlighting current. Save writes memEdit into
''' a Memories row, and Delete removes that row; each then writes the whole memory dataset to its
''' XML file.
''' </summary>
Public Class dlgEditMemory

    Private ReadOnly Property BUTTON_SELECTED_COLOR As Color = Color.Aquamarine
    Private ReadOnly Property BUTTON_NOT_SELECTED_COLOR As Color = SystemColors.ControlDark

    ''' <summary>
    ''' Working copy of the memory being edited. Control handlers write into it, SaveMemory reads
    ''' it, and SelectedMode and SelectedOffset store their values in it.
    ''' </summary>
    Private memEdit As New strucMemory
    ''' <summary>
    ''' Set only while DisplayMemory fills the controls, so their change events do not write partly
    ''' loaded values back into memEdit.
    ''' </summary>
    Private DisplayingMemory As Boolean = False
    ''' <summary>
    ''' Set while the SelectedMode setter zeroes the filter up-downs and resets their ranges, so
    ''' those interim values never reach the memory's filter cuts.
    ''' </summary>
    Private IgnoreScrollBarChanges As Boolean = False
    Private LoadingForm As Boolean = True
    ''' <summary>
    ''' Panadapter bandwidths, one per cboBandwidth item in the same order, so a combo index doubles
    ''' as an index into this list.
    ''' </summary>
    Private Bandwidths As New List(Of Double)

    ''' <summary>
    ''' Stops the refresh timer before the form goes away, then keeps the window position in the
    ''' settings dataset and writes that dataset to its file. A failed write only shows a message;
    ''' the form still closes.
    ''' </summary>
    Private Sub frmEditMemory_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        EditMemoryTimer.Enabled = False
        EditMemoryWindowPosition = Me.Location
        Dim ErrMsg As String = ""
        If Not SaveXMLdata(SettingsDataFile, dsSettings, ErrMsg) Then
            MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & ErrMsg, MsgBoxStyle.Critical, "SETTINGS FILE ERROR!")
        End If
    End Sub

    Private Sub frmEditMemory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadingForm = True
        Try
            Dim ErrMsg As String = ""
            Dim Groups As New List(Of String)
            Dim memories As List(Of strucMemory)
            Dim Data() As DataRow

            ' Sizes the client area from the group combo and Save button positions, so the margins
            ' match the designer layout.
            ClientSize = New Size(cboGroup.Width + 2 * cboGroup.Left, btnSave.Bottom + 2 * lblGroup.Top)

            ' The FM, RTTY and digital settings groups share one position, and only the group for
            ' the current mode is made visible.
            grpRTTYsettings.Location = grpFMsettings.Location
            grpDigitalSettings.Location = grpFMsettings.Location

            grpFMsettings.Visible = False
            grpRTTYsettings.Visible = False
            grpDigitalSettings.Visible = False

            memEdit.Initialize(SSDR.MyRadio)

            If EditRec = NEW_MEMORY Then
                Me.Text = "SDRMemory6k -- Add New Memory"
                btnDelete.Visible = False
            Else
                Me.Text = "SDRMemory6k -- Edit Memory"
                btnDelete.Visible = True
            End If

            memories = New List(Of strucMemory)
            ' Group names come from the stored memories. "<not selected>" is listed ahead of them
            ' as the first choice.
            If Not GetMyMemories(dsMemories, memories, ErrMsg) Then Throw New ApplicationException(ErrMsg)
            Groups = GetGroups(memories)
            cboGroup.Items.Clear()
            cboGroup.Items.Add("<not selected>")
            cboGroup.Items.AddRange(Groups.ToArray())

            PopulateBandwidths(SSDR.MySlice.Panadapter.MinBandwidth, SSDR.MySlice.Panadapter.MaxBandwidth)

            cboMicProfile.Items.Clear()
            cboMicProfile.Items.AddRange(SSDR.MyRadio.ProfileMICList.ToArray())

            cboTXprofile.Items.Clear()
            cboTXprofile.Items.AddRange(SSDR.MyRadio.ProfileTXList.ToArray())

            cboCTCSS.Items.Clear()
            Data = dsSetup.Tables("CTCSS").Select()
            For Each Row As DataRow In Data
                ' Each CTCSS entry is the table's frequency plus " Hz";
                ' cboCTCSS_SelectedIndexChanged strips that suffix again when a tone is picked.
                cboCTCSS.Items.Add(Row("Frequency") & " Hz")
            Next

            ' For an index with no row, GetCurrentMemory still succeeds and falls back to the
            ' radio state, so only an exception reaches the Catch.
            If Not GetCurrentMemory(EditRec, memEdit, ErrMsg) Then Throw New ApplicationException(ErrMsg)

            SelectedMode = memEdit.Memory.Mode
            DisplayMemory(memEdit)
            Me.Location = EditMemoryWindowPosition

            ' The timer starts only after the memory is displayed, so its first tick validates
            ' loaded values. Any load error skips it and leaves the form partly filled.
            EditMemoryTimer.Interval = 100
            EditMemoryTimer.Enabled = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ERROR!")
        End Try
        LoadingForm = False
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The button colour doubles as the tone state: a highlighted button turns tones off, and any
    ''' other colour turns on CTCSS transmit.
    ''' </summary>
    Private Sub btnCTCSS_Click(sender As Object, e As EventArgs) Handles btnCTCSS.Click
        If btnCTCSS.BackColor = BUTTON_SELECTED_COLOR Then
            btnCTCSS.BackColor = BUTTON_NOT_SELECTED_COLOR
            memEdit.Memory.ToneMode = Flex.Smoothlake.FlexLib.FMToneMode.Off
        Else
            btnCTCSS.BackColor = BUTTON_SELECTED_COLOR
            memEdit.Memory.ToneMode = Flex.Smoothlake.FlexLib.FMToneMode.CTCSS_Tx
        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes the Memories row whose Index equals EditRec. The form
    ''' closes in every case, even after a refusal or an error.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            Dim ErrMsg As String = ""

            If EditRec <> NEW_MEMORY Then
                If MsgBox("Are you certain that you want to delete this memory?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "CONFIRM DELETE") = MsgBoxResult.Yes Then
                    Dim Data() As DataRow = dsMemories.Tables("Memories").Select("Index=" & EditRec)
                    If Data.Length > 0 Then
                        Data(0).Delete()
                    End If
                    ' AcceptChanges commits the deletion, so the row is really gone from the
                    ' dataset before it is written to the XML file.
                    dsMemories.AcceptChanges()
                    If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then Throw New ApplicationException(ErrMsg)
                End If
            End If

        Catch ex As Exception
            MsgBox("Error deleting memory!" & vbCrLf & vbCrLf & "ERROR:  " & ex.Message, MsgBoxStyle.Exclamation, "DELETE ERROR!")
        End Try
        Me.Close()

    End Sub
    ''' <summary>
    ''' A filter button's caption is a preset name. Its cuts are looked up for the current mode and
    ''' put into the up-downs, whose ValueChanged handler then copies them into memEdit.
    ''' </summary>
    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter_5.Click, btnFilter_7.Click, btnFilter_6.Click, btnFilter_4.Click, btnFilter_1.Click, btnFilter_3.Click, btnFilter_0.Click, btnFilter_2.Click
        Dim Data() As DataRow
        Dim SQL As String = "Mode='" & SelectedMode & "' AND Name='" & sender.Text & "'"
        Data = dsSetup.Tables("Filters").Select(SQL)
        If Data.Length > 0 Then
            udFilterLow.Value = Data(0)("LowCut")
            udFilterHigh.Value = Data(0)("HighCut")
        End If
    End Sub
    ''' <summary>
    ''' The button caption is the mode name; assigning SelectedMode rebuilds the filter buttons and
    ''' ranges for that mode.
    ''' </summary>
    Private Sub btnMode_Click(sender As Object, e As EventArgs) Handles btnMode_DIGU.Click, btnMode_USB.Click, btnMode_DIGL.Click, btnMode_LSB.Click, btnMode_AM.Click, btnMode_CW.Click, btnMode_FM.Click, btnMode_SAM.Click, btnMode_DFM.Click, btnMode_NFM.Click, btnMode_RTTY.Click
        SelectedMode = sender.text
        Refresh()
        Refresh()
    End Sub
    ''' <summary>
    ''' The captions "-"/"Down", "Simplex" and "+"/"Up" each map to one offset direction, and
    ''' DisplayOffset then highlights that button.
    ''' </summary>
    Private Sub btnOffset_Click(sender As Object, e As EventArgs) Handles btnUp.Click, btnSimplex.Click, btnDown.Click
        btnDown.BackColor = BUTTON_NOT_SELECTED_COLOR
        btnSimplex.BackColor = BUTTON_NOT_SELECTED_COLOR
        btnUp.BackColor = BUTTON_NOT_SELECTED_COLOR
        Select Case sender.text
            Case "-", "Down"
                SelectedOffset = Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Down
            Case "Simplex"
                SelectedOffset = Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Simplex
            Case "+", "Up"
                SelectedOffset = Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Up
        End Select
        DisplayOffset()
    End Sub
    ''' <summary>
    ''' The form closes only when the save succeeds; otherwise the error is shown and editing can
    ''' continue.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim ErrMsg As String = ""
        If SaveMemory(EditRec, ErrMsg) Then
            Me.Close()
        Else
            MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "MEMORY SAVE ERROR!")
        End If
    End Sub
    ''' <summary>
    ''' The lockout state is shown as an "X" caption, not as a colour.
    ''' </summary>
    Private Sub btnScanLockout_Click(sender As Object, e As EventArgs) Handles btnScanLockout.Click
        memEdit.ScanLockout = Not memEdit.ScanLockout
        If memEdit.ScanLockout Then
            btnScanLockout.Text = "X"
        Else
            btnScanLockout.Text = ""
        End If
    End Sub
    Private Sub btnSquelch_Click(sender As Object, e As EventArgs) Handles btnSquelch.Click
        memEdit.Memory.SquelchOn = Not memEdit.Memory.SquelchOn
        If memEdit.Memory.SquelchOn Then
            btnSquelch.BackColor = BUTTON_SELECTED_COLOR
        Else
            btnSquelch.BackColor = BUTTON_NOT_SELECTED_COLOR
        End If
    End Sub
    ''' <summary>
    ''' The selected index picks the matching entry of Bandwidths, which PopulateBandwidths built in
    ''' step with the combo items.
    ''' </summary>
    Private Sub cboBandwidth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBandwidth.SelectedIndexChanged
        If Not DisplayingMemory Then memEdit.PanadapterBandwidth = Bandwidths(cboBandwidth.SelectedIndex)
    End Sub
    Private Sub cboCTCSS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCTCSS.SelectedIndexChanged
        ' "100.0 Hz", for example, becomes "100.0" by removing "Hz" and trimming the leftover
        ' space.
        If Not DisplayingMemory Then memEdit.Memory.ToneValue = Trim(Replace(cboCTCSS.Text, "Hz", ""))
    End Sub
    Private Sub cboGroup_TextChanged(sender As Object, e As EventArgs) Handles cboGroup.TextChanged
        If Not DisplayingMemory Then memEdit.Memory.Group = cboGroup.Text
    End Sub
    Private Sub cboTXprofile_TextChanged(sender As Object, e As EventArgs) Handles cboTXprofile.TextChanged
        If Not DisplayingMemory Then memEdit.TXprofile = cboTXprofile.Text
    End Sub
    Private Sub cboMicProfile_TextChanged(sender As Object, e As EventArgs) Handles cboMicProfile.TextChanged
        If Not DisplayingMemory Then memEdit.MicProfile = cboMicProfile.Text
    End Sub
    ''' <summary>
    ''' Runs every 100 ms. The timer is stopped during the tick and restarted at its end, so ticks
    ''' never overlap.
    ''' </summary>
    Private Sub tmrEdit_Tick(sender As Object, e As EventArgs) Handles EditMemoryTimer.Tick
        EditMemoryTimer.Enabled = False

        Dim GroupOK As Boolean = Not String.IsNullOrEmpty(memEdit.Memory.Group)
        If GroupOK Then
            cboGroup.BackColor = SystemColors.Control
        Else
            cboGroup.BackColor = Color.LightPink
        End If

        Dim nameOK As Boolean = Not String.IsNullOrEmpty(memEdit.Memory.Name)
        If nameOK Then
            txtName.BackColor = SystemColors.Control
        Else
            txtName.BackColor = Color.LightPink
        End If

        ' Save is enabled only when both the group and the name are non-empty. Memories taken from
        ' the radio start with both blank, so they must be filled in first.
        btnSave.Enabled = GroupOK And nameOK

        ' "*FM" matches FM, NFM and DFM, and "DIG[LU]" matches DIGL and DIGU, so at most one
        ' settings group is shown.
        grpFMsettings.Visible = SelectedMode Like "*FM"
        grpRTTYsettings.Visible = SelectedMode = "RTTY"
        grpDigitalSettings.Visible = SelectedMode Like "DIG[LU]"
        UpdateFilterDisplay()
        EditMemoryTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Only digits, the decimal point and backspace (ChrW(8)) reach the frequency box; setting
    ''' Handled drops every other key.
    ''' </summary>
    Private Sub txtFrequency_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFrequency.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case "."c
            Case ChrW(8)
            Case Else
                e.Handled = True
        End Select
    End Sub
    Private Sub txtFrequency_TextChanged(sender As Object, e As EventArgs) Handles txtFrequency.TextChanged
        If Not DisplayingMemory Then
            ' Text that is not numeric, such as an empty box or a lone ".", stores a frequency of
            ' 0.
            If IsNumeric(txtFrequency.Text) Then
                memEdit.Memory.Freq = Double.Parse(txtFrequency.Text)
            Else
                memEdit.Memory.Freq = 0
            End If
        End If
    End Sub
    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
        If Not DisplayingMemory Then
            memEdit.Memory.Name = txtName.Text
        End If
    End Sub
    Private Sub txtOffset_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOffset.KeyPress
        Select Case e.KeyChar
            Case ChrW(8)
            Case "0"c To "9"c
            Case "-"c, "+"c, "."c
                'KEEP & DO NOTHING
            Case Else
                e.KeyChar = ""
        End Select
    End Sub
    Private Sub txtOffset_TextChanged(sender As Object, e As EventArgs) Handles txtOffset.TextChanged
        If Not DisplayingMemory Then
            ' Val reads the leading number: "+0.600" gives 0.6, "-5" gives -5, and an empty box
            ' gives 0.
            memEdit.Memory.RepeaterOffset = Val(txtOffset.Text)
        End If
    End Sub

    ''' <summary>
    ''' Whichever up-down changed, both cuts are copied together, so the memory always holds the
    ''' pair shown on screen.
    ''' </summary>
    Private Sub udFilter_ValueChanged(sender As Object, e As EventArgs) Handles udFilterLow.ValueChanged, udFilterHigh.ValueChanged
        If Not (DisplayingMemory Or IgnoreScrollBarChanges) Then
            memEdit.Memory.RXFilterLow = udFilterLow.Value
            memEdit.Memory.RXFilterHigh = udFilterHigh.Value
        End If
    End Sub
    Private Sub udRFPower_ValueChanged(sender As Object, e As EventArgs) Handles udRFPower.ValueChanged
        If Not DisplayingMemory Then
            memEdit.RFPower = udRFPower.Value
        End If
    End Sub
    Private Sub udSquelch_ValueChanged(sender As Object, e As EventArgs) Handles udSquelch.ValueChanged
        If Not DisplayingMemory Then
            memEdit.Memory.SquelchLevel = udSquelch.Value
        End If
    End Sub
    ''' <summary>
    ''' NEW_MEMORY means a new memory. Any other value is the Index column of a Memories row.
    ''' </summary>
    Friend Property EditRec As Integer = NEW_MEMORY

    ''' <summary>
    ''' The mode lives only in memEdit. The setter also redraws the mode buttons, the filter buttons
    ''' and the filter ranges for that mode.
    ''' </summary>
    Private Property SelectedMode As String 'READ/WRITE
        Get
            Return memEdit.Memory.Mode
        End Get
        Set(value As String)
            LoadingForm = True
            For Each B As Object In grpMode.Controls
                If B.name Like "btnMode_*" Then
                    If IsNothing(value) Then
                        ' A Nothing mode marks every mode button pink to show that no mode is set.
                        B.BackColor = Color.LightPink
                    ElseIf B.text = value Then
                        B.BackColor = BUTTON_SELECTED_COLOR
                    Else
                        B.BackColor = BUTTON_NOT_SELECTED_COLOR
                    End If
                End If
            Next
            grpFMsettings.Visible = value Like "*FM"
            grpRTTYsettings.Visible = value = "RTTY"
            grpDigitalSettings.Visible = value Like "DIG[LU]"

            For Each B As Object In pnlFilterButtons.Controls
                If B.name Like "btnFilter_#" Then
                    B.text = ""
                    B.Visible = False
                End If
            Next

            ' Each Filters row for the mode fills the next button, btnFilter_0, btnFilter_1 and so
            ' on, in row order. UpdateFilterDisplay relies on that same order.
            Dim Data() As DataRow = dsSetup.Tables("Filters").Select("Mode='" & value & "'")
            Dim CX() As Control
            If Data.Length > 0 Then
                For X As Integer = 0 To Data.Length - 1
                    CX = pnlFilterButtons.Controls.Find("btnFilter_" & X, False)
                    CX(0).Text = Data(X).Item("Name")
                    CX(0).BackColor = BUTTON_NOT_SELECTED_COLOR
                    CX(0).Visible = True
                Next
            End If

            ' The current cuts are saved before the up-downs are zeroed, so they can be restored
            ' once the new range is in place.
            Dim LowCut As Integer = memEdit.Memory.RXFilterLow
            Dim HighCut As Integer = memEdit.Memory.RXFilterHigh

            IgnoreScrollBarChanges = True

            ' Zero lies inside every range set below, so changing Minimum and Maximum from this
            ' value never pushes it out of bounds.
            udFilterLow.Value = 0
            udFilterHigh.Value = 0

            Select Case value
                Case "USB", "DIGU"
                    grpFilter.Visible = True
                    udFilterLow.Minimum = 00
                    udFilterLow.Maximum = 12000
                    udFilterHigh.Minimum = 00
                    udFilterHigh.Maximum = 12000
                Case "LSB", "DIGL"
                    grpFilter.Visible = True
                    udFilterLow.Minimum = -12000
                    udFilterLow.Maximum = 00
                    udFilterHigh.Minimum = -12000
                    udFilterHigh.Maximum = 00
                Case "RTTY"
                    grpFilter.Visible = True
                    udFilterLow.Minimum = -12000
                    udFilterLow.Maximum = 12000
                    udFilterHigh.Minimum = -12000
                    udFilterHigh.Maximum = 12000
                Case "CW", "AM", "SAM"
                    grpFilter.Visible = True
                    udFilterLow.Minimum = -12000
                    udFilterLow.Maximum = 12000
                    udFilterHigh.Minimum = -12000
                    udFilterHigh.Maximum = 12000
                Case "FM", "NFM", "DFM"
                    grpFilter.Visible = False
                    udFilterLow.Minimum = -12000
                    udFilterLow.Maximum = 12000
                    udFilterHigh.Minimum = -12000
                    udFilterHigh.Maximum = 12000
            End Select

            ' A saved cut is restored only if it fits the new range. Going from USB with a low cut
            ' of 100 to LSB (-12000 to 0), for example, leaves the low cut at 0.
            If LowCut >= udFilterLow.Minimum And LowCut <= udFilterLow.Maximum Then
                udFilterLow.Value = LowCut
            End If
            If HighCut >= udFilterHigh.Minimum And HighCut <= udFilterHigh.Maximum Then
                udFilterHigh.Value = HighCut
            End If

            IgnoreScrollBarChanges = False

            ' This must come before the mode is stored, because it compares against the old mode.
            ' Only a real mode change loads that mode's default filter.
            If value <> memEdit.Memory.Mode Then SetDefaultFilter(value)

            memEdit.Memory.Mode = value

            LoadingForm = False
        End Set
    End Property
    ''' <summary>
    ''' The direction is kept in memEdit, and each assignment also refreshes the offset buttons.
    ''' </summary>
    Private Property SelectedOffset As Flex.Smoothlake.FlexLib.FMTXOffsetDirection
        Get
            Return memEdit.Memory.OffsetDirection
        End Get
        Set(value As Flex.Smoothlake.FlexLib.FMTXOffsetDirection)
            memEdit.Memory.OffsetDirection = value
            DisplayOffset()
        End Set
    End Property

    Private Property propSelectedOffset As Flex.Smoothlake.FlexLib.FMTXOffsetDirection = Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Simplex

    ''' <summary>
    ''' Maps a bandwidth to its PopulateBandwidths entry, which is MinBW times 2^index. With MinBW
    ''' 0.01, a bw of 0.08 gives log2(8) = 3 and index 3, while 0.035 gives log2(3.5) ≈ 1.81, which
    ''' rounds to 2. Values at or above MaxBW map to the last, clamped entry.
    ''' </summary>
    Friend Function GetZoomIndex(bw As Double, MinBW As Double, MaxBW As Double) As Integer
        Select Case bw
            Case Is <= MinBW
                Return 0
            Case Is >= MaxBW
                Return Bandwidths.Count - 1
            Case Else
                Return CInt(Math.Max(0, Math.Round(Math.Log(bw / MinBW) / Math.Log(2))))
        End Select
    End Function

    ''' <summary>
    ''' Returns the row flagged Default for the mode. With no such row, the thrown exception is
    ''' caught and an empty structure is returned, whose Name is Nothing and whose cuts are 0.
    ''' </summary>
    Private Function GetDefaultFilter(Mode As String) As strucFilter
        Try
            Dim Data() As DataRow = dsSetup.Tables("Filters").Select("Mode='" & Mode & "' AND Default=True")
            If Data.Length = 0 Then Throw New ApplicationException
            Dim returnVal As strucFilter
            returnVal.Name = Data(0).Item("Name")
            returnVal.LowCut = Data(0).Item("LowCut")
            returnVal.HighCut = Data(0).Item("HighCut")

            Return returnVal
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' One filter preset: its button caption and its low and high cut values.
    ''' </summary>
    Private Structure strucFilter
        Friend Name As String
        Friend LowCut As Integer
        Friend HighCut As Integer
    End Structure

    ''' <summary>
    ''' Loads mem from the radio state for a new memory or an index with no row, and from the stored
    ''' row otherwise. A row that cannot be converted leaves default values. Returns False, with
    ''' ErrMsg set and mem reset, only when an exception is raised.
    ''' </summary>
    Private Function GetCurrentMemory(Index As Integer, ByRef mem As strucMemory, Optional ByRef ErrMsg As String = "") As Boolean

        Try
            mem.Initialize(SSDR.MyRadio)
            If Index = NEW_MEMORY Then
                mem = GetMemoryFromRadioState()
                SelectedMode = mem.Memory.Mode
            Else
                Dim Data() As DataRow = dsMemories.Tables("Memories").Select("Index=" & Index)
                If Data.Length = 0 Then
                    mem = GetMemoryFromRadioState()
                Else
                    If Not MemoryFromDataRow(Data(0), mem, "") Then
                        mem.Initialize(SSDR.MyRadio)
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            mem.Initialize(SSDR.MyRadio)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Builds a memory from the active slice and the radio. Group and Name are left blank for the
    ''' user to fill in, and scan lockout starts off. Any failure while reading the radio returns a
    ''' freshly initialized memory.
    ''' </summary>
    Private Function GetMemoryFromRadioState() As strucMemory
        Dim returnVal As New strucMemory
        returnVal.Initialize(SSDR.MyRadio)
        Try
            SSDR.SelectSlice(SSDR.ActiveSliceName, "")

            returnVal.Memory.Owner = SSDR.MyRadio.Callsign
            returnVal.Memory.Group = ""
            returnVal.Memory.Freq = SSDR.MySlice.Freq
            returnVal.Memory.Name = ""
            returnVal.Memory.Mode = SSDR.MySlice.DemodMode
            returnVal.Memory.Step = SSDR.MySlice.TuneStep
            returnVal.Memory.OffsetDirection = SSDR.MySlice.RepeaterOffsetDirection
            returnVal.Memory.RepeaterOffset = SSDR.MySlice.FMRepeaterOffsetFreq
            returnVal.Memory.ToneMode = SSDR.MySlice.ToneMode
            returnVal.Memory.ToneValue = SSDR.MySlice.FMToneValue
            returnVal.Memory.RXFilterLow = SSDR.MySlice.FilterLow
            returnVal.Memory.RXFilterHigh = SSDR.MySlice.FilterHigh
            returnVal.Memory.SquelchOn = SSDR.MySlice.SquelchOn
            returnVal.Memory.SquelchLevel = SSDR.MySlice.SquelchLevel
            returnVal.Memory.RTTYMark = SSDR.MySlice.RTTYMark
            returnVal.Memory.RTTYShift = SSDR.MySlice.RTTYShift
            returnVal.Memory.DIGLOffset = SSDR.MySlice.DIGLOffset
            returnVal.Memory.DIGUOffset = SSDR.MySlice.DIGUOffset
            returnVal.RFPower = SSDR.MyRadio.RFPower
            returnVal.ScanLockout = False
            returnVal.PanadapterBandwidth = SSDR.MySlice.Panadapter.Bandwidth
        Catch ex As Exception
            returnVal.Initialize(SSDR.MyRadio)
        End Try

        Return returnVal
    End Function
    Private Function SaveMemory(RecNr As Integer, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim Data() As DataRow
            ' NEW_MEMORY builds a new row, which is added to the table only at the end. Otherwise
            ' the row with that Index is edited in place. An index with no row leaves Data empty,
            ' so Data(0) throws and an error message is returned.
            If RecNr = NEW_MEMORY Then
                ReDim Data(0)
                Data(0) = dsMemories.Tables("Memories").NewRow
            Else
                Data = dsMemories.Tables("Memories").Select("Index=" & RecNr)
            End If

            Data(0)("Owner") = memEdit.Memory.Owner
            Data(0)("Group") = memEdit.Memory.Group
            Data(0)("Name") = memEdit.Memory.Name
            Data(0)("Frequency") = memEdit.Memory.Freq
            Data(0)("Mode") = memEdit.Memory.Mode
            Data(0)("Step") = memEdit.Memory.Step
            Data(0)("OffsetDirection") = memEdit.Memory.OffsetDirection
            Data(0)("RepeaterOffset") = memEdit.Memory.RepeaterOffset
            Data(0)("ToneMode") = memEdit.Memory.ToneMode
            Data(0)("ToneValue") = memEdit.Memory.ToneValue
            Data(0)("RFPower") = memEdit.RFPower
            ' Highlight settings are cleared to 0 each time the memory is saved.
            Data(0)("Highlight") = 0
            Data(0)("HighlightColor") = 0

            Data(0)("RXFilterLow") = memEdit.Memory.RXFilterLow
            Data(0)("RXFilterHigh") = memEdit.Memory.RXFilterHigh
            Data(0)("SquelchOn") = memEdit.Memory.SquelchOn
            Data(0)("SquelchLevel") = memEdit.Memory.SquelchLevel

            Data(0)("RTTYMark") = memEdit.Memory.RTTYMark
            Data(0)("RTTYShift") = memEdit.Memory.RTTYShift
            Data(0)("DIGLOffset") = memEdit.Memory.DIGLOffset
            Data(0)("DIGUOffset") = memEdit.Memory.DIGUOffset

            Data(0)("ScanLockout") = memEdit.ScanLockout
            Data(0)("PanadapterBandwidth") = memEdit.PanadapterBandwidth

            Data(0)("TXprofile") = memEdit.TXprofile
            Data(0)("MicProfile") = memEdit.MicProfile

            If EditRec = NEW_MEMORY Then
                dsMemories.Tables("Memories").Rows.Add(Data(0))
            End If
            ' Committing before the write means the new or edited row is saved as current data,
            ' not as a pending change.
            dsMemories.Tables("Memories").AcceptChanges()
            If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then Throw New ApplicationException(ErrMsg)

            Return True
        Catch ex As Exception
            ErrMsg = "Error saving memory!" & vbCrLf & vbCrLf & ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies every field of mem into the controls. DisplayingMemory stays set the whole time, so
    ''' the change handlers fired here do not write back into memEdit.
    ''' </summary>
    Private Sub DisplayMemory(ByRef mem As strucMemory)
        DisplayingMemory = True

        cboGroup.Text = mem.Memory.Group
        txtName.Text = mem.Memory.Name
        txtFrequency.Text = Format(mem.Memory.Freq, "0.000000")
        udRFPower.Value = mem.RFPower

        ' The stored bandwidth is snapped to the nearest power-of-two entry in the combo.
        cboBandwidth.SelectedIndex = GetZoomIndex(mem.PanadapterBandwidth, SSDR.MySlice.Panadapter.MinBandwidth, SSDR.MySlice.Panadapter.MaxBandwidth)

        cboTXprofile.Text = mem.TXprofile
        cboMicProfile.Text = mem.MicProfile

        If mem.ScanLockout Then
            btnScanLockout.Text = "X"
        Else
            btnScanLockout.Text = ""
        End If
        ' The mode has to be set before the filter cuts, because its setter resets the up-down
        ' ranges that these cut values must fall within.
        SelectedMode = mem.Memory.Mode

        Dim Filter As New strucFilter
        Filter.Name = ""
        Filter.LowCut = mem.Memory.RXFilterLow
        Filter.HighCut = mem.Memory.RXFilterHigh

        ' Filter is passed ByRef and gets back the matching preset name, or "Custom" when no
        ' preset has exactly these cuts.
        SetFilterButtonColors(SelectedMode, Filter)
        udFilterLow.Value = Filter.LowCut
        udFilterHigh.Value = Filter.HighCut

        SelectedOffset = mem.Memory.OffsetDirection

        txtOffset.Text = Format(mem.Memory.RepeaterOffset, "0.000")

        If mem.Memory.ToneMode = Flex.Smoothlake.FlexLib.FMToneMode.Off Then
            btnCTCSS.BackColor = BUTTON_NOT_SELECTED_COLOR
        Else
            btnCTCSS.BackColor = BUTTON_SELECTED_COLOR
        End If
        ' The tone is shown in the same "<value> Hz" form used by the CTCSS list entries.
        cboCTCSS.Text = mem.Memory.ToneValue & " Hz"

        If mem.Memory.SquelchOn Then
            btnSquelch.BackColor = BUTTON_SELECTED_COLOR
        Else
            btnSquelch.BackColor = BUTTON_NOT_SELECTED_COLOR
        End If
        udSquelch.Value = mem.Memory.SquelchLevel

        DisplayingMemory = False
    End Sub
    ''' <summary>
    ''' Clears every control in the offset panel, then highlights only the button for the current
    ''' direction. An unknown direction leaves none highlighted.
    ''' </summary>
    Private Sub DisplayOffset()
        For Each ox As Object In pnlOffset.Controls
            ox.BackColor = BUTTON_NOT_SELECTED_COLOR
        Next
        Select Case SelectedOffset
            Case Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Down
                btnDown.BackColor = BUTTON_SELECTED_COLOR
            Case Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Simplex
                btnSimplex.BackColor = BUTTON_SELECTED_COLOR
            Case Flex.Smoothlake.FlexLib.FMTXOffsetDirection.Up
                btnUp.BackColor = BUTTON_SELECTED_COLOR
        End Select
    End Sub
    ''' <summary>
    ''' Builds the bandwidth list as MinBW doubled at each step, clamped to MaxBW, and stops after
    ''' the first clamped entry. With MinBW 0.01 and MaxBW 0.05 it gives 0.01 (Min), 0.02 (001),
    ''' 0.04 (002) and 0.05 (Max). The loop is capped at 100 entries.
    ''' </summary>
    Friend Sub PopulateBandwidths(MinBW As Double, MaxBW As Double)
        Dim Width As Integer = Len("##,###.###")
        Dim sBW As String = ""
        Dim sMaxMin As String = ""
        Dim BW As String = ""
        Dim xBW As Double

        Bandwidths.Clear()
        cboBandwidth.Items.Clear()
        Dim X As Integer
        For X = 0 To 99
            xBW = MinBW * 2 ^ X
            Select Case xBW
                Case Is <= MinBW
                    xBW = MinBW
                    sMaxMin = "(Min) "
                Case Is >= MaxBW
                    xBW = MaxBW
                    sMaxMin = "(Max) "
                Case Else
                    sMaxMin = "(" & Format(X, "000") & ") "
            End Select

            ' Right-aligns 1000 times the bandwidth in a field as wide as the format pattern, so
            ' the kHz values line up in the list.
            sBW = Strings.Right(Space(Width) & Format(1000 * xBW, "##,###.###"), Width)
            BW = sMaxMin & sBW & " kHz"
            Bandwidths.Add(xBW)
            cboBandwidth.Items.Add(BW)
            If sMaxMin = "(Max) " Then Exit For
        Next
    End Sub
    Private Sub SetDefaultFilter(strMode As String)
        Dim Filter As strucFilter = GetDefaultFilter(strMode)
        ' A mode without a default filter gives an empty structure, whose Name is Nothing.
        If Not IsNothing(Filter.Name) Then
            udFilterLow.Value = Filter.LowCut
            udFilterHigh.Value = Filter.HighCut
        End If
    End Sub
    ''' <summary>
    ''' Selects the preset for the mode whose cuts match exactly and highlights the button whose
    ''' caption is that preset name; all other buttons are unhighlighted.
    ''' </summary>
    Private Sub SetFilterButtonColors(strMode As String, ByRef Filter As strucFilter)
        Dim Data() As DataRow
        Dim SQL As String

        SQL = "Mode='" & strMode & "' AND LowCut=" & Filter.LowCut & " AND HighCut=" & Filter.HighCut
        Data = dsSetup.Tables("Filters").Select(SQL)
        If Data.Length = 0 Then
            Filter.Name = "Custom"
        Else
            Filter.Name = Data(0)("Name")
        End If

        For Each bx As Object In pnlFilterButtons.Controls
            If bx.text = Filter.Name Then
                bx.BackColor = BUTTON_SELECTED_COLOR
            Else
                bx.BackColor = BUTTON_NOT_SELECTED_COLOR
            End If
        Next
    End Sub
    ''' <summary>
    ''' Re-run on every timer tick. Each Filters row for the current mode is compared with
    ''' btnFilter_X at the same position. When any preset matches the stored cuts, btnFilter_Custom
    ''' is shown unselected, and when none does, it is highlighted. A mode with no preset rows is
    ''' left as it is.
    ''' </summary>
    Private Sub UpdateFilterDisplay()
        Dim Data() As DataRow
        Dim CX() As Control
        Dim CustomFilter As Boolean = False

        Data = dsSetup.Tables("Filters").Select("Mode='" & memEdit.Memory.Mode & "'")
        If Data.Length > 0 Then
            For X As Integer = 0 To Data.Length - 1
                CX = pnlFilterButtons.Controls.Find("btnFilter_" & X, False)
                If memEdit.Memory.RXFilterLow = Data(X)("LowCut") And memEdit.Memory.RXFilterHigh = Data(X)("HighCut") Then
                    CX(0).BackColor = BUTTON_SELECTED_COLOR
                    CustomFilter = True
                Else
                    CX(0).BackColor = BUTTON_NOT_SELECTED_COLOR
                End If
            Next

            CX = pnlFilterButtons.Controls.Find("btnFilter_Custom", False)
            If CustomFilter Then
                CX(0).BackColor = BUTTON_NOT_SELECTED_COLOR
            Else
                CX(0).BackColor = BUTTON_SELECTED_COLOR
            End If
        End If
    End Sub

End Class

' A settings dialog that loads module-level settings variables into its checkboxes, text box,
' up-down counters and scroll bars, and copies them back when Save is clicked. Save writes the
' settings dataset through SaveXMLdata and then closes the form. Closing also runs FormClosing,
' which records the window position and writes the dataset again, so that save happens after
' either button. Changing the favorites button counts re-checks the resulting window size against
' the screen and shows a warning panel when it will not fit.
Option Strict On
Option Explicit On
Option Infer Off

Imports VB = Microsoft.VisualBasic

Public Class dlgSetup
    Private Sub dlgSetup_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As String = ""

        ' Stored before saving so the next Load can put the dialog back at the same spot.
        SetupWindowPosition = Me.Location
        ' A failed save only shows msg; the close is not cancelled.
        If Not SaveXMLdata(SettingsDataFile, dsSettings, msg) Then
            MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & msg, MsgBoxStyle.Critical, "SETTINGS FILE ERROR!")
        End If
    End Sub

    Private Sub dlgSetup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        chkMinimizeOnSelect.Checked = MinimizeOnSelect
        chkMinimizeOnStartup.Checked = MinimizeOnStartup
        chkMinimizeFavoritesWindow.Checked = MinimizeFavoritesWindow
        chkMinimizeScanWindow.Checked = MinimizeScanWindow
        chkCloseWithSmartSDR.Checked = CloseWithSmartSDR
        chkAutoConnect.Checked = AutoConnect
        chkCanChangeTXpower.Checked = CanChangeTXpower
        chkMainOnTop.Checked = MainWindowAlwaysOnTop
        chkFavoritesOnTop.Checked = FavoritesWindowAlwaysOnTop
        chkMemoryScanOnTop.Checked = MemoryScanWindowAlwaysOnTop
        chkFrequencyScanOnTop.Checked = FrequencyScanWindowAlwaysOnTop
        chkSetFocus.Checked = SetFocus
        txtSetFocus.Text = SetFocusTarget
        udNrButtons.Value = NumberOfFavoritesButtons
        udButtonsPerRow.Value = FavoritesButtonsPerRow

        ' A scroll bar throws when given a Value outside Minimum..Maximum, so the stored value is
        ' range-checked first; either out-of-range case puts this bar at its Minimum.
        Dim mn As Integer = ScanThresholdMinimum

        If mn < hsbScanThresholdMinimum.Minimum Then
            hsbScanThresholdMinimum.Value = hsbScanThresholdMinimum.Minimum
        ElseIf mn > hsbScanThresholdMinimum.Maximum Then
            hsbScanThresholdMinimum.Value = hsbScanThresholdMinimum.Minimum
        Else : hsbScanThresholdMinimum.Value = ScanThresholdMinimum
        End If
        lblScanThresholdMinimum.Text = dBmToSUnits(hsbScanThresholdMinimum.Value)
        ' Unlike the minimum bar, either out-of-range case puts this bar at its Maximum.
        Dim mx As Integer = ScanThresholdMaximum

        If mx < hsbScanThresholdMaximum.Minimum Then
            hsbScanThresholdMaximum.Value = hsbScanThresholdMaximum.Maximum
        ElseIf mx > hsbScanThresholdMaximum.Maximum Then
            hsbScanThresholdMaximum.Value = hsbScanThresholdMaximum.Maximum
        Else : hsbScanThresholdMaximum.Value = ScanThresholdMaximum
        End If

        lblScanThresholdMaximum.Text = dBmToSUnits(hsbScanThresholdMaximum.Value)
        ' Location is restored last, after all controls are filled.
        Me.Location = SetupWindowPosition
    End Sub

    Private Sub btnCancelChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelChanges.Click
        ' Close still raises FormClosing, which saves the dataset even though no variables were
        ' changed here.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSaveChanges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveChanges.Click
        Dim msg As String = ""

        MinimizeOnSelect = chkMinimizeOnSelect.Checked
        MinimizeOnStartup = chkMinimizeOnStartup.Checked
        MinimizeFavoritesWindow = chkMinimizeFavoritesWindow.Checked
        MinimizeScanWindow = chkMinimizeScanWindow.Checked
        CanChangeTXpower = chkCanChangeTXpower.Checked
        CloseWithSmartSDR = chkCloseWithSmartSDR.Checked
        AutoConnect = chkAutoConnect.Checked
        MainWindowAlwaysOnTop = chkMainOnTop.Checked
        FavoritesWindowAlwaysOnTop = chkFavoritesOnTop.Checked
        FrequencyScanWindowAlwaysOnTop = chkFrequencyScanOnTop.Checked
        MemoryScanWindowAlwaysOnTop = chkMemoryScanOnTop.Checked
        SetFocus = chkSetFocus.Checked
        SetFocusTarget = txtSetFocus.Text
        ' Casts are needed because NumericUpDown.Value is Decimal and Option Strict forbids
        ' implicit narrowing.
        FavoritesButtonsPerRow = CInt(udButtonsPerRow.Value)
        NumberOfFavoritesButtons = CInt(udNrButtons.Value)
        ScanThresholdMinimum = hsbScanThresholdMinimum.Value
        ScanThresholdMaximum = hsbScanThresholdMaximum.Value
        ' Both flags are set True on every save, whether or not either bar was moved.
        ScanThresholdMinimumChanged = True
        ScanThresholdMaximumChanged = True

        If Not SaveXMLdata(SettingsDataFile, dsSettings, msg) Then
            MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & msg, MsgBoxStyle.Critical, "SETTINGS FILE ERROR!")
        End If
        ' OK is returned even when the save above failed.
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The label follows the bar while scrolling, showing the dBm value converted to S-units.
    ''' </summary>
    Private Sub hsbScanThresholdMinimum_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles hsbScanThresholdMinimum.Scroll
        lblScanThresholdMinimum.Text = dBmToSUnits(hsbScanThresholdMinimum.Value)
    End Sub

    Private Sub hsbScanThresholdMaximum_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles hsbScanThresholdMaximum.Scroll
        lblScanThresholdMaximum.Text = dBmToSUnits(hsbScanThresholdMaximum.Value)
    End Sub

    Private Sub ud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles udNrButtons.ValueChanged, udButtonsPerRow.ValueChanged
        Dim errMsg As String = ""

        ' The panel is shown only when the check fails; errMsg starts empty and carries the reason
        ' into the label.
        pnlWarning.Visible = Not IsValidFavoritesWindowSize(CInt(udNrButtons.Value), CInt(udButtonsPerRow.Value), errMsg)
        lblWarningText.Text = errMsg
    End Sub

    ''' <summary>
    ''' Each failure is thrown as an ApplicationException and caught below, turning it into a False
    ''' return with the text in ErrMsg, including any exception raised inside
    ''' CalculateFavoritesWindowSize. Width is tested before height, so only the first problem found
    ''' is reported.
    ''' </summary>
    Private Function IsValidFavoritesWindowSize(ByVal NrBtns As Integer, ByVal BtnsPerRow As Integer, Optional ByRef ErrMsg As String = "") As Boolean
        Dim w As Integer, h As Integer

        Try
            If Not CalculateFavoritesWindowSize(NrBtns, BtnsPerRow, w, h, ErrMsg) Then _
                Throw New ApplicationException("Error calculating favorites window size" & vbCrLf & ErrMsg)
            If w > My.Computer.Screen.WorkingArea.Width Then _
                Throw New ApplicationException("Favorites window will be too wide for your screen." & vbCrLf & vbCrLf &
                                            "Decrease ""Buttons per Row"".")
            If h > My.Computer.Screen.WorkingArea.Height Then _
                Throw New ApplicationException("Favorites window will be too tall for your screen." & vbCrLf &
                                           "Increase ""Buttons per Row""" & vbCrLf & " or decrease ""Number of Buttons"".")

            ' Assigning the function name sets the True result, reached only when all three checks
            ' pass.
            IsValidFavoritesWindowSize = True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function
End Class

Option Explicit On

Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Public Class frmSDRMemory6k

#Region " VARIABLE DECLARATIONS & PROPERTIES "

  Private clrNotSelected As Color = Color.WhiteSmoke
  Private clrSelected As Color = Color.LightBlue
  Private DisplayedScanType As enumScanType = enumScanType.ScanOff
  Private tsbtnGroup() As ToolStripButton	' Toolstrip buttons for the individual groups
  Private tstxtRadio As ToolStripTextBox

#End Region

#Region " CONTROL EVENTS (FORM) - frmSDRMemory "

  Private Sub frmSDRMemory_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated      ' Occurs when the main window gets focus again

    Me.Bounds = MainWindowBounds

    ' Display the Favorites window if needed...
    If MinimizeFavoritesWindow Then
      If DisplayFavorites Then frmFavorites.WindowState = FormWindowState.Normal
    End If

    ' Display the scan window if needed...
    If MinimizeScanWindow Then
      Select Case DisplayedScanType
        Case enumScanType.ScanOff
        Case enumScanType.FrequencyScan
          frmFrequencyScan.WindowState = FormWindowState.Normal
        Case enumScanType.MemoryScan
          frmMemoryScan.WindowState = FormWindowState.Normal
      End Select

    End If

  End Sub

  Private Sub frmSDRMemory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing   ' Occurs when the form is closing

    If Not IsNothing(SSDR) Then SSDR.Dispose()
    ' The window is restored before Bounds is read, so the saved bounds are never those of a
    ' minimized window.
    Me.WindowState = FormWindowState.Normal
    MainWindowBounds = Me.Bounds

    Dim ErrMsg As String = ""
    If Not SaveXMLdata(SettingsDataFile, dsSettings, ErrMsg) Then MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & ErrMsg, MsgBoxStyle.Critical, "SETTINGS FILE ERROR!")
    ' This is skipped when ExitInProgress is set, so an exit already under way does not run a
    ' second time.
    If Not ExitInProgress Then ExitProgram(True)

  End Sub

  Private Sub frmSDRMemory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    SetInvariantCulture()

    Try
      Dim ErrMsg As String = ""

      ' Initialize the ASCII character table needed for program operations...
      InitASCII()

      Dim AboutBox As New AboutDonate(MyInfo.Name,
                                      MyInfo.Trademark,
                                      My.Resources.ProgramLogo,
                                      "Version " & MyInfo.Version,
                                      MyInfo.ReleaseDate,
                                      MyInfo.Copyright,
                                      MyInfo.Company,
                                      MyInfo.Author,
                                      MyInfo.Website, True, True)

      If Not CheckForNewVersion(ErrMsg) Then MsgBox(ErrMsg, MsgBoxStyle.Exclamation, "ERROR CHECKING FOR UPDATES!")

      ' Make sure SmartSDR is running before proceeding...
      Do While Not SmartSDRisRunning()
        MsgText = "SmartSDR is not running!" & vbCrLf & vbCrLf &
                  "Start SmartSDR && let it load completely.  Then press ""Ok""." & vbCrLf &
                  "Press ""Cancel"" to close SDRMemory6k."
        MsgCaption = "SmartSDR Not Running!"
        CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
        ' End stops the process at once, so FormClosing does not run and no settings are saved.
        If CustMsgBox.Result = MsgBoxResult.Cancel Then End
        TimeDelay(1, True)
      Loop

      Dim SplashScrn As New SplashScreen(MyInfo.Name, "Version " & MyInfo.Version, MyInfo.Description, MyInfo.Copyright, 3, False, False)
      ' DataPath is joined with no separator, so it must end with one for these files to land
      ' inside that folder.
      SetupDataFile = MyInfo.DataPath & MyInfo.Name & "_Setup.xml"
      SettingsDataFile = MyInfo.DataPath & MyInfo.Name & "_Settings.xml"
      MemoriesDataFile = MyInfo.DataPath & MyInfo.Name & "_Memories.xml"

      ' Be Sure That the Data Files Exist...
      If Not My.Computer.FileSystem.DirectoryExists(MyInfo.DataPath) Then My.Computer.FileSystem.CreateDirectory(MyInfo.DataPath)

      ' Any ApplicationException thrown during startup is shown by the Catch below, and then the
      ' program exits.
      If Not LoadSetupDataFile(SetupDataFile, dsSetup, ErrMsg) Then
        Throw New ApplicationException("Error loading program setup data." & vbCrLf & vbCrLf & ErrMsg)
      End If

      ' LOAD THE SETTINGS DATA...
      If Not My.Computer.FileSystem.FileExists(SettingsDataFile) Then
        If Not CreateSettingsDataFile(SettingsDataFile, ErrMsg) Then Throw New ApplicationException("Error creating program settings data file." & vbCrLf & vbCrLf & ErrMsg)
      End If

      If Not LoadXMLdata(SettingsDataFile, dsSettings, Nothing, ErrMsg) Then
        Throw New ApplicationException("Error loading program settings data." & vbCrLf & vbCrLf & ErrMsg)
      Else

        ' Ensure the CanChangeTXpower setting is present...
        With dsSettings.Tables("Settings")
          Dim SettingName As String = ""
          Dim CanChangeTXpowerFound As Boolean = False
          For Each s In .Rows
            SettingName = s("SettingName")
            If SettingName = "CanChangeTXpower" Then
              CanChangeTXpowerFound = True
              Exit For
            End If
          Next
          If Not CanChangeTXpowerFound Then
            ' The values go in column order, setting name first and value second.
            .Rows.Add("CanChangeTXpower", False.ToString)
            dsSettings.AcceptChanges()
          End If
        End With

      End If

      If IO.File.Exists(MemoriesDataFile) Then

        Dim dsMem As New DataSet
        dsMem.ReadXml(MemoriesDataFile)

        ' A memories file with a Favorites table is in the layout that ConvertMemoriesDataFile
        ' rewrites. If that fails, the file is kept and the start ends with the reason.
        If dsMem.Tables.Contains("Favorites") Then
          If Not ConvertMemoriesDataFile(MemoriesDataFile, ErrMsg) Then
            Throw New ApplicationException("Error converting memory data file!" & vbCrLf & vbCrLf & ErrMsg)
          End If
        End If

      End If

      dsMemories = New SDRMemory6k.dsSDRMemory6k

      If Not IO.File.Exists(MemoriesDataFile) Then
        If Not CreateMemoryDataFile(MemoriesDataFile, ErrMsg) Then Throw New ApplicationException("Error creating memory data file!" & vbCrLf & vbCrLf & ErrMsg)
      End If

      dsMemories.ReadXml(MemoriesDataFile)
      bsMemories = New BindingSource(dsMemories, "Memories")

      ' Initialize SmartSDR communication library...
      SSDR = New SSDRlib(    ' Define a new SmartSDR object
        MyInfo.Name,                       ' Define the program name (used as part of the main form's title).
        MyInfo.Version,                    ' Define the program version (used as part of the main form's title).
        My.Resources.ProgramLogo,   ' Define the main form's icon.
        "",                         ' Use the default options file name.
        AutoConnect,                        ' Automatically connects to the chosen radio.
        True,                               ' Use a timer
        17.0R                               ' 17 ms = 60 Hz
        )  ' All timer based updates and smoothing functions are based off this interval time.

      ' Abort or Cancel from the radio selection ends startup through the same Catch.
      If {DialogResult.Abort, DialogResult.Cancel}.Contains(SSDR.DialogResult) Then
        Throw New ApplicationException("Radio selection cancelled!" & vbCrLf & vbCrLf & "Program will close.")
      End If

      ' Create a dynamic toolstrip of buttons to access the inidividual groups...
      Call SetupGroupToolStrip()
      ' Zero is taken as unset and replaced with 0.5.
      If MemoryScanDelay = 0.0! Then MemoryScanDelay = 0.5!
      If MemoryScanSpeed = 0.0! Then MemoryScanSpeed = 0.5!

      ' Set the program/main form window title & bounds...
      Me.Text = MyInfo.Name & " by FENVEVIK (v" & MyInfo.Version & ")"
      Me.Bounds = MainWindowBounds
      Me.TopMost = MainWindowAlwaysOnTop
      ' Calling OnResize raises Resize, so the fixed width, minimum height and grid height rules
      ' apply to the restored bounds.
      Call OnResize(e)

      ' Display the main window in the proper location if applicable...
      Call SetWindowPosition(Me.Location, Me)

      ' Select the active group...
      DisplayActiveGroup()

      ' Display the memories for the current group...
      DisplayMemories()

      ' Timer to check various settings...
      tmrMain.Interval = 100
      tmrMain.Enabled = True
      SplashScrn.Close()

      ' Ensure that a default "Scan Type" of none is displayed...
      ScanType = enumScanType.ScanOff
      If DisplayFavorites Then
        tsbtnFavorites.BackColor = Color.LightGreen
        tsbtnFavorites.Image = My.Resources.F_green
        frmFavorites.Show()
      Else
        tsbtnFavorites.BackColor = Color.Pink
        tsbtnFavorites.Image = My.Resources.F_red
        frmFavorites.Close()
      End If

      If MinimizeOnStartup Then Me.WindowState = FormWindowState.Minimized

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "FATAL STARTUP ERROR!" & vbCrLf)
      Call ExitProgram(False)
    End Try

  End Sub

  Private Sub frmSDRMemory_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move

    ' Move and Resize can fire before Load has read the setup data. While dsSetup is Nothing the
    ' bounds are not stored.
    If Not IsNothing(dsSetup) Then MainWindowBounds = Me.Bounds

  End Sub

  Private Sub frmSDRMemory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    ' Size and bounds are only handled in the restored state; minimized and maximized sizes are
    ' left alone.
    If Me.Visible And Me.WindowState = FormWindowState.Normal Then
      ' Width is locked at 808 plus 16, so only the height can change. 808 matches the client
      ' width in the designer.
      Me.Width = 808 + 16
      If Me.Height < 170 Then Me.Height = 170
      ' With the 170 minimum the grid is at least 50 high. A window 400 high gives a grid 280
      ' high.
      gridMemories.Height = Me.Height - 120
      If Not IsNothing(dsSetup) Then MainWindowBounds = Me.Bounds
    End If

  End Sub

#End Region

#Region " CONTROL EVENTS (gridMemories) "

  Private Sub gridMemories_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridMemories.CellMouseClick

    Dim ErrMsg As String = ""
    MainWindowBounds = Me.Bounds
    If Not SaveXMLdata(SettingsDataFile, dsSettings, ErrMsg) Then
    End If

    Select Case e.Button
      Case MouseButtons.Left
        Try
          ' Grid rows are looked up through bsMemories because its filter and Frequency sort
          ' decide the row order, and the table order does not match it. A click on the header
          ' gives row -1, which throws and is swallowed by the Catch.
          Dim dRow As DataRow = bsMemories(e.RowIndex).Row
          SelectMemory(dRow, SSDR.ActiveSliceName)

          ' Hide the main window if requested...
          If MinimizeOnSelect Then Me.WindowState = FormWindowState.Minimized

        Catch ex As Exception
        End Try

      Case MouseButtons.Right
        Dim RowView As DataRowView
        ' A right click on the column header opens the editor on a new record, the same as the Add
        ' button.
        If e.RowIndex < 0 Then
          dlgEditMemory.EditRec = NEW_MEMORY
        Else
          RowView = bsMemories(e.RowIndex)
          ' The memory's Index column is passed rather than the grid position, since the position
          ' changes with filter and sort.
          dlgEditMemory.EditRec = RowView("Index")
        End If
        dlgEditMemory.ShowDialog()
        ' The group buttons are rebuilt after editing, since GetGroups only lists groups that
        ' still hold at least one memory.
        Call SetupGroupToolStrip()

    End Select

  End Sub

  Private Sub gridMemories_CellMouseEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridMemories.CellMouseEnter

    ' TOOLTIPS INFINITE LOOP FIX- Display proper DataGridV. tooltips since this control does not seem to do it automatically...
    If e.ColumnIndex >= 0 And e.ColumnIndex < gridMemories.ColumnCount And
       e.RowIndex >= 0 And e.RowIndex < gridMemories.RowCount Then
      gridMemories.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText = GetToolTipText(e.RowIndex)
      ' Mono's grid does not show a cell's ToolTipText, so there ToolTip1 shows it for the grid.
      If Type.GetType("Mono.Runtime") IsNot Nothing Then ToolTip1.SetToolTip(gridMemories, gridMemories.Rows(e.RowIndex).Cells(e.ColumnIndex).ToolTipText)
    End If

  End Sub

  Private Sub gridMemories_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridMemories.KeyDown

    ' Check for the ENTER/RETURN key. It is taken at KeyDown, before the grid moves the current
    ' row down on Enter, so the memory selected is the highlighted one. With no current row (-1)
    ' there is nothing to select.
    If e.KeyCode = Keys.Enter AndAlso gridMemories.CurrentCellAddress.Y >= 0 Then

      Dim dRow As DataRow = bsMemories(gridMemories.CurrentCellAddress.Y).Row
      SelectMemory(dRow, SSDR.ActiveSliceName)

      ' Hide the main window if requested...
      If MinimizeOnSelect Then Me.WindowState = FormWindowState.Minimized
      e.Handled = True
      e.SuppressKeyPress = True

    End If

  End Sub

#End Region

#Region " CONTROL EVENTS (tmrMain) "

  Private Sub tmrMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMain.Tick

    ' The timer is stopped for the length of the tick so a slow radio call cannot let the next
    ' tick start on top of this one. It is restarted at the end whatever happens inside the Try.
    tmrMain.Enabled = False

    Try
      ' A missing or disconnected radio raises an exception on purpose, so every failure in this
      ' block lands in the Catch and shows the not-connected status.
      If IsNothing(SSDR.MyRadio) OrElse Not SSDR.MyRadio.Connected Then Throw New ApplicationException
      tstxtRadio.Text = SSDR.MyRadio.Model & " -- " & SSDR.MyRadio.Callsign
      tstxtRadio.BackColor = Color.LightGreen
      If IsNothing(SSDR.MySlice) Then SSDR.SelectSlice(SSDR.ActiveSliceName)

      ' Ensure that the Favorites window is displayed if needed...
      If tsbtnFavorites.BackColor = Color.LightGreen And Not DisplayFavorites Then
        tsbtnFavorites.BackColor = Color.Pink
        tsbtnFavorites.Image = My.Resources.F_red
        frmFavorites.Close()
      End If
      If tsbtnFavorites.BackColor = Color.Pink And DisplayFavorites Then
        tsbtnFavorites.BackColor = Color.LightGreen
        tsbtnFavorites.Image = My.Resources.F_green
        frmFavorites.Show()
      End If

      ' Ensure that the proper scan window is showing...
      If ScanType <> DisplayedScanType Then Call ChangeScanType(ScanType)

      ' Evaluate the need to shut down if the user opted for this behaviour...
      If CloseWithSmartSDR And Not SmartSDRisRunning() Then
        Call ExitProgram(False)
      End If

    Catch ex As Exception
      tstxtRadio.Text = "Not Connected to Radio"
      tstxtRadio.BackColor = Color.LightPink
    End Try

    tmrMain.Enabled = True

  End Sub

#End Region

#Region " CONTROL EVENTS - TOOLSTRIP MENU - tsMain "

  Private Sub tsbtnAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnAbout.Click

    ' TopMost is turned off around the About box and put back afterwards, so an always-on-top main
    ' window does not cover it.
    Dim SaveTopMost As Boolean = Me.TopMost
    Me.TopMost = False
    Dim AboutBox As New AboutDonate(MyInfo.Name,
                                    MyInfo.Trademark,
                                    My.Resources.ProgramLogo,
                                    MyInfo.Version,
                                    MyInfo.ReleaseDate,
                                    MyInfo.Copyright,
                                    MyInfo.Company,
                                    MyInfo.Author,
                                    MyInfo.Website, False, False)
    Me.TopMost = SaveTopMost

  End Sub

  Private Sub tsbtnAddMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnAddMemory.Click

    dlgEditMemory.EditRec = NEW_MEMORY     ' Flag that this is a new record
    dlgEditMemory.ShowDialog()
    Call SetupGroupToolStrip()

  End Sub

  Private WriteOnly Property SelectedGroup() As Integer
    Set(ByVal Value As Integer)
      If Not IsNothing(tsbtnGroup) Then
        ' The group name is read from ToolTipText, not Text, because Text is cut to 10 characters.
        ' Index 0 yields ALL_GROUPS, which DisplayMemories treats as no filter.
        ActiveGroup = tsbtnGroup(Value).ToolTipText
        For i = 0 To tsbtnGroup.Length - 1
          If Value = i Then
            tsbtnGroup(i).BackColor = clrSelected
          Else
            tsbtnGroup(i).BackColor = clrNotSelected
          End If
        Next
      End If
    End Set
  End Property

  Private Sub tsbtnGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    ' The group index comes from the button name, so names must stay "tsbtn" followed by the
    ' index. Val gives 0 for a name without digits, which selects ALL.
    SelectedGroup = Val(Replace(sender.Name, "tsbtn", ""))
    DisplayMemories()

  End Sub

  Private Sub tsbtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnExit.Click

    Call ExitProgram(False)

  End Sub

  Private Sub tsbtnFavorites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnFavorites.Click

    DisplayFavorites = Not DisplayFavorites
    If DisplayFavorites Then
      tsbtnFavorites.BackColor = Color.LightGreen
      tsbtnFavorites.Image = My.Resources.F_green
      frmFavorites.Show()
    Else
      tsbtnFavorites.BackColor = Color.Pink
      tsbtnFavorites.Image = My.Resources.F_red
      frmFavorites.Close()
    End If

  End Sub

  Private Sub tsbtnFrequencyScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnFrequencyScan.Click

    ScanType = enumScanType.FrequencyScan

  End Sub

  Private Sub tsbtnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

    DisplayDocument(MyInfo.DataPath & "SDRMemory6k.pdf", "User Guide")

  End Sub

  Private Sub tsbtnManageMemories_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnManageMemories.Click

    dlgManageMemories.ShowDialog()
    Call SetupGroupToolStrip()

  End Sub

  Private Sub tsbtnMemoryScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnMemoryScan.Click

    ScanType = enumScanType.MemoryScan

  End Sub

  Private Sub tsbtnMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnMinimize.Click

    Dim Minimize As Boolean
    ' The main window always minimizes, the Favorites and scan windows follow their settings, and
    ' any other open form is left as it is.
    For Each frm As Form In Application.OpenForms
      Dim WindowName As String = frm.Name
      Select Case WindowName
        Case Me.Name
          Minimize = True
        Case "frmFavorites"
          Minimize = MinimizeFavoritesWindow
        Case "frmFrequencyScan"
          Minimize = MinimizeScanWindow
        Case "frmMemoryScan"
          Minimize = MinimizeScanWindow
        Case Else
          Minimize = False
      End Select
      If Minimize Then frm.WindowState = FormWindowState.Minimized
    Next

  End Sub

  Private Sub tsbtnSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSetup.Click

    dlgSetup.ShowDialog()
    If DisplayFavorites Then
      frmFavorites.Show()
      frmFavorites.FormatDisplay()
      tsbtnFavorites.Image = My.Resources.F_green
    Else
      frmFavorites.Close()
      tsbtnFavorites.Image = My.Resources.F_red
    End If

  End Sub

  Private Sub tstxtRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    If IsNothing(SSDR.MyRadio) Then
      ' With no radio object, a new SmartSDR object is made with the same arguments as at startup,
      ' after the old one and its timer are released. Otherwise the existing radio reconnects.
      SSDR.Dispose()
      SSDR = New SSDRlib(MyInfo.Name, MyInfo.Version, My.Resources.ProgramLogo, "", AutoConnect, True, 17.0R)
    Else
      SSDR.MyRadio.Connect()
    End If
  End Sub

#End Region

#Region " FUNCTIONS & SUBROUTINES "

  Private Function GetToolTipText(ByVal RowNR As Integer) As String

    Dim ToolTipstring As String = ""
    Try
      ' RowNR is a grid row, so it is read from the bsMemories view, which has the same filter and
      ' sort as the grid.
      Dim rw As System.Data.DataRowView = CType(bsMemories.List(RowNR), System.Data.DataRowView)

      If Not IsDBNull(rw("Group")) Then ToolTipstring = ToolTipstring & "Group:  " & rw("Group") & vbCrLf
      If Not IsDBNull(rw("Name")) Then ToolTipstring = ToolTipstring & "Description:  " & rw("Name") & vbCrLf
      ' The frequency is shown to six decimals in MHz, so 14.074 shows as "14.074000 MHz".
      If Not IsDBNull(rw("Frequency")) Then ToolTipstring = ToolTipstring & "RX Frequency:  " & Format(rw("Frequency"), "0.000000") & " MHz" & vbCrLf
      Dim Mode As String = ""
      If Not IsDBNull(rw("Mode")) Then
        Mode = rw("Mode")
        ToolTipstring = ToolTipstring & "Mode:  " & Mode & vbCrLf
      End If
    Catch ex As Exception
      ' Any error while reading the row gives an empty tooltip.
      Return ""
    End Try
    Return ToolTipstring

  End Function

  ''' <summary>
  ''' Rebuilds the group toolstrip in this order: the radio status box, a separator, ALL, then one
  ''' button per group. Returns False with ErrMsg set on failure.
  ''' </summary>
  Private Function SetupGroupToolStrip(Optional ByRef ErrMsg As String = "") As Boolean

    Try
      ' Clearing the items drops the old radio text box, so a new one is made each time.
      ' tstxtRadio then points at the new box, which is the one the timer updates.
      tsGroups.Items.Clear()

      ' ADD THE RADIO OBJECT TEXT BOX TO THE FIRST POSITION...
      tstxtRadio = New ToolStripTextBox
      tstxtRadio.Name = "tstxtRadio"
      tstxtRadio.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tstxtRadio.Alignment = ToolStripItemAlignment.Left
      tstxtRadio.Size = New Size(144, 22)
      ' Mono lays out a box that starts empty 0 px wide unless its TextBox keeps this width.
      tstxtRadio.TextBox.MinimumSize = tstxtRadio.Size
      tstxtRadio.TextBoxTextAlign = HorizontalAlignment.Center
      tstxtRadio.ReadOnly = True
      tstxtRadio.Text = ""
      tstxtRadio.ToolTipText = "Radio connection status."
      tsGroups.Items.Add(tstxtRadio)
      ' The TextBox's Click, which Mono's ToolStripTextBox does not pass on as its own.
      AddHandler tstxtRadio.TextBox.Click, AddressOf tstxtRadio_Click
      tsGroups.Items.Add(New ToolStripSeparator)

      ' GET THE EXISTING MEMORIES FROM THE DATAFILE...
      Dim mList As New List(Of strucMemory)
      Call GetMyMemories(dsMemories, mList)

      ' GET A LIST OF GROUPS THAT HAVE AT LEAST ONE MEMORY...
      Dim GroupList As List(Of String) = GetGroups(mList)

      ' LOAD THE GROUP TOOLSTRIP BUTTONS...
      ReDim tsbtnGroup(GroupList.Count)
      tsbtnGroup(0) = New ToolStripButton
      tsbtnGroup(0).Name = "tsbtn0"
      tsbtnGroup(0).DisplayStyle = ToolStripItemDisplayStyle.Text
      tsbtnGroup(0).Text = "ALL"
      tsbtnGroup(0).ToolTipText = ALL_GROUPS
      tsGroups.Items.Add(tsbtnGroup(0))
      AddHandler tsbtnGroup(0).Click, AddressOf tsbtnGroup_Click

      ' Add the rest of the Groups (starting with #1)...
      If GroupList.Count > 0 Then
        For i = 1 To GroupList.Count
          tsbtnGroup(i) = New ToolStripButton
          tsbtnGroup(i).Name = "tsbtn" & i
          tsbtnGroup(i).DisplayStyle = ToolStripItemDisplayStyle.Text
          ' Two groups that share their first 10 characters get the same label but still filter
          ' apart, since the full name is kept in ToolTipText.
          tsbtnGroup(i).Text = Strings.Left(GroupList(i - 1), 10)
          tsbtnGroup(i).ToolTipText = GroupList(i - 1)
          tsGroups.Items.Add(tsbtnGroup(i))
          AddHandler tsbtnGroup(i).Click, AddressOf tsbtnGroup_Click
        Next
      End If
      DisplayActiveGroup()
      ' The filter follows the chosen group, which falls back to ALL when its last memory is gone.
      DisplayMemories()
      If Application.OpenForms.OfType(Of frmMemoryScan).Any Then frmMemoryScan.GroupsChanged()

      Return True

    Catch ex As Exception
      ErrMsg = ex.Message
      Return False
    End Try

  End Function

  Private Sub DisplayActiveGroup()

    Dim Groups As New List(Of String)               ' Declare the Groups collection
    Dim mList As New List(Of strucMemory)
    Call GetMyMemories(dsMemories, mList)
    Groups.Add(ALL_GROUPS)
    Groups.AddRange(GetGroups(mList))

    ' PROCESS EACH RECORD TO ADD TO THE GROUPS LISTING...
    If Not IsNothing(Groups) Then
      For Index = 0 To Groups.Count - 1	' Loop thru all the groups in the list
        If Groups(Index) = ActiveGroup Then
          SelectedGroup = Index
          Exit Sub
        End If
      Next

    End If

    ' Select the "ALL" tab if we still have no match
    SelectedGroup = 0

  End Sub

  Private Sub DisplayMemories()

    bsMemories.AllowNew = True
    If ActiveGroup = "" Then
      ' An empty ActiveGroup also shows every memory.
      bsMemories.Filter = Nothing
    ElseIf ActiveGroup = ALL_GROUPS Then
      bsMemories.Filter = Nothing
    Else
      ' Single quotes are doubled for the DataColumn filter syntax, so a group named Ham's becomes
      ' Group = 'Ham''s'.
      bsMemories.Filter = "Group = '" & Replace(ActiveGroup, "'", "''") & "'"
    End If
    bsMemories.Sort = "Frequency ASC"
    gridMemories.DataSource = bsMemories

  End Sub

  Private Sub ChangeScanType(ByVal lclScanType As enumScanType)

    ' Each case leaves at most one scan window open, and the other window closed with its button
    ' turned Pink.
    Select Case lclScanType
      Case enumScanType.ScanOff
        tsbtnMemoryScan.Image = My.Resources.repeat_red
        tsbtnMemoryScan.BackColor = Color.Pink
        frmMemoryScan.Close()
        tsbtnFrequencyScan.Image = My.Resources.repeat_red
        tsbtnFrequencyScan.BackColor = Color.Pink
        frmFrequencyScan.Close()
      Case enumScanType.MemoryScan
        tsbtnMemoryScan.Image = My.Resources.repeat_green
        tsbtnMemoryScan.BackColor = Color.LightGreen
        frmMemoryScan.Show()
        tsbtnFrequencyScan.Image = My.Resources.repeat_red
        tsbtnFrequencyScan.BackColor = Color.Pink
        frmFrequencyScan.Close()
      Case enumScanType.FrequencyScan
        tsbtnMemoryScan.Image = My.Resources.repeat_red
        tsbtnMemoryScan.BackColor = Color.Pink
        frmMemoryScan.Close()
        tsbtnFrequencyScan.Image = My.Resources.repeat_green
        tsbtnFrequencyScan.BackColor = Color.LightGreen
        frmFrequencyScan.Show()
    End Select

    ' Set all the bitfields to the proper values...
    DisplayedScanType = lclScanType
    ' Setting DisplayedScanType here stops the timer tick from calling this again until ScanType
    ' changes.
    ScanTypeChanged = False

  End Sub

  Private Sub SetupMainToolstrip()

    Try
      tsMain.Items.Clear()
      tsMain.Stretch = True

      tsbtnFavorites = New ToolStripButton
      tsbtnFavorites.Name = "tsbtnFavorites"
      tsbtnFavorites.Alignment = ToolStripItemAlignment.Left
      tsbtnFavorites.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnFavorites.Image = My.Resources.F_red
      tsbtnFavorites.Text = "Favorites"
      tsbtnFavorites.ToolTipText = "Favorites"
      tsMain.Items.Add(tsbtnFavorites)
      AddHandler tsbtnFavorites.Click, AddressOf tsbtnFavorites_Click

      tsbtnMemoryScan = New ToolStripButton
      tsbtnMemoryScan.Name = "tsbtnMemoryScan"
      tsbtnMemoryScan.Alignment = ToolStripItemAlignment.Left
      tsbtnMemoryScan.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnMemoryScan.Image = My.Resources.repeat_red
      tsbtnMemoryScan.Text = "Memory Scan"
      tsbtnMemoryScan.ToolTipText = "Memory Scan"
      tsMain.Items.Add(tsbtnMemoryScan)
      AddHandler tsbtnMemoryScan.Click, AddressOf tsbtnMemoryScan_Click

      tsbtnFrequencyScan = New ToolStripButton
      tsbtnFrequencyScan.Name = "tsbtnFrequencyScan"
      tsbtnFrequencyScan.Alignment = ToolStripItemAlignment.Left
      tsbtnFrequencyScan.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnFrequencyScan.Image = My.Resources.repeat_red
      tsbtnFrequencyScan.Text = "Frequency Scan"
      tsbtnFrequencyScan.ToolTipText = "Frequency Scan"
      tsMain.Items.Add(tsbtnFrequencyScan)
      AddHandler tsbtnFrequencyScan.Click, AddressOf tsbtnFrequencyScan_Click

      tsbtnAddMemory = New ToolStripButton
      tsbtnAddMemory.Name = "tsbtnAddMemory"
      tsbtnAddMemory.Alignment = ToolStripItemAlignment.Left
      tsbtnAddMemory.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnAddMemory.Image = My.Resources.plus_yellow
      tsbtnAddMemory.Text = "Add"
      tsbtnAddMemory.ToolTipText = "Add Memory"
      tsMain.Items.Add(tsbtnAddMemory)
      AddHandler tsbtnAddMemory.Click, AddressOf tsbtnAddMemory_Click

      tsbtnExit = New ToolStripButton
      tsbtnExit.Name = "tsbtnExit"
      tsbtnExit.Alignment = ToolStripItemAlignment.Right
      tsbtnExit.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnExit.Image = My.Resources.exit_red
      tsbtnExit.Text = "Exit"
      tsbtnExit.ToolTipText = "Exit"
      tsMain.Items.Add(tsbtnExit)
      AddHandler tsbtnExit.Click, AddressOf tsbtnExit_Click

      tsbtnMinimize = New ToolStripButton
      tsbtnMinimize.Name = "tsbtnMinimize"
      tsbtnMinimize.Alignment = ToolStripItemAlignment.Right
      tsbtnMinimize.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnMinimize.Image = My.Resources.info_blue
      tsbtnMinimize.Text = "Minimize"
      tsbtnMinimize.ToolTipText = "Minimize"
      tsMain.Items.Add(tsbtnMinimize)
      AddHandler tsbtnMinimize.Click, AddressOf tsbtnMinimize_Click

      tsbtnAbout = New ToolStripButton
      tsbtnAbout.Name = "tsbtnAbout"
      tsbtnAbout.Alignment = ToolStripItemAlignment.Right
      tsbtnAbout.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnAbout.Image = My.Resources.info_blue
      tsbtnAbout.Text = "About"
      tsbtnAbout.ToolTipText = "About"
      tsMain.Items.Add(tsbtnAbout)
      AddHandler tsbtnAbout.Click, AddressOf tsbtnAbout_Click

      tsbtnHelp = New ToolStripButton
      tsbtnHelp.Name = "tsbtnHelp"
      tsbtnHelp.Alignment = ToolStripItemAlignment.Right
      tsbtnHelp.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnHelp.Image = My.Resources.help_olive
      tsbtnHelp.Text = "Help"
      tsbtnHelp.ToolTipText = "Help"
      tsMain.Items.Add(tsbtnHelp)
      AddHandler tsbtnHelp.Click, AddressOf tsbtnHelp_Click

      tsbtnSetup = New ToolStripButton
      tsbtnSetup.Name = "tsbtnSetup"
      tsbtnSetup.Alignment = ToolStripItemAlignment.Right
      tsbtnSetup.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
      tsbtnSetup.Image = My.Resources.tools_orange
      tsbtnSetup.Text = "Setup"
      tsbtnSetup.ToolTipText = "Setup"
      tsMain.Items.Add(tsbtnSetup)
      AddHandler tsbtnSetup.Click, AddressOf tsbtnSetup_Click

    Catch ex As Exception
    End Try

  End Sub

#End Region

End Class

' Option Compare Text makes every = and <> string test in this file ignore case, including the
' group, name and mode matches below. The dialog moves radio memories between the program's
' Memories table in dsMemories, CSV files and the connected radio, and can also delete them from
' the program or the radio. Clicking an action button sets TransferAction, whose setter calls
' FormatDisplay to load that action's memories into lstMemories and lstGroups. Execute runs the
' routine for the action and then resets it. Each routine finds its memories from the selected
' lines, either by parsing a line back into group, name, frequency and mode or by matching it to a
' cached list through ShownMemory. A timer keeps checking the inputs and shows Execute only when
' they are ready.
Option Compare Text

Imports System.IO
Imports SSDRlib
Imports Flex.Smoothlake.FlexLib

Public Class dlgManageMemories
    ''' <summary>
    ''' Filled from dsMemories by GetMyMemories whenever a delete-from-program or export action is
    ''' chosen, then passed to DisplayMemories; the routines that act on the selection read
    ''' dsMemories again rather than this list.
    ''' </summary>
    Private MyMemories As New List(Of strucMemory)
    Private MyGroups As New List(Of String)
    ''' <summary>
    ''' Filled by ProcessImportFile from the chosen CSV file; ImportFromFile maps each selected line
    ''' back to an entry here through ShownMemory, so it must still hold the list that is on screen.
    ''' </summary>
    Private FileMemories As New List(Of strucMemory)
    Private FileGroups As New List(Of String)
    ''' <summary>
    ''' Filled by GetRadioMemories when a radio delete or import action is chosen; ImportFromRadio
    ''' reads each selected entry's radio index from here through ShownMemory.
    ''' </summary>
    Private RadioMemories As New List(Of strucMemory)
    Private RadioGroups As New List(Of String)

    ''' <summary>
    ''' Backing fields for TransferAction and TransferType; assign through the properties, because
    ''' their setters also restyle the form and reload the lists.
    ''' </summary>
    Private propTransferAction As TransferActions
    Private propTransferType As enumTransferType

    ''' <summary>
    ''' Chooses which routine Execute runs; NoActionSelected hides the file, transfer-type and
    ''' memory panels.
    ''' </summary>
    Private Enum TransferActions
        NoActionSelected
        DeleteFromProgram
        DeleteFromRadio
        ExportToFile
        ExportToRadio
        ImportFromFile
        ImportFromRadio
    End Enum

    ''' <summary>
    ''' Read by ExportToRadio, ImportFromFile and ImportFromRadio. Replace empties the target before
    ''' copying, while Merge only adds memories whose group, name, frequency and mode are not
    ''' already in the target.
    ''' </summary>
    Private Enum enumTransferType
        Replace
        Merge
    End Enum

    ''' <summary>
    ''' Runs on every close, whether from the Close button or the system menu, so the next opening
    ''' appears at the same place.
    ''' </summary>
    Private Sub dlgManageMemories_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' SAVE FORM STARTING POSITION
        ManageMemoriesWindowPosition = Me.Location
    End Sub

    'FORM LOAD ROUTINE
    Private Sub dlgManageMemories_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' INITIALIZE FORM FEATURES
        txtFile.Text = ""
        ' Setting TransferAction runs FormatDisplay for NoActionSelected, which resets the button
        ' colours, empties both lists and hides the panels before the form is shown.
        lstGroups.Items.Clear()
        TransferAction = TransferActions.NoActionSelected
        ' Setting TransferType colours the Replace button, so Replace is the starting choice each
        ' time the dialog opens.
        TransferType = enumTransferType.Replace

        '  SET FORM STARTING POSITION
        Me.Location = ManageMemoriesWindowPosition
        ' The progress panel is shown only while the radio delete and radio export loops run.
        pnlProgress.Visible = False

        ' SET TIMER
        tmrManageMemories.Enabled = True
    End Sub

    'BEGIN FORM MOVEMENT CODES
    Private m_Dragging As Boolean
    ''' <summary>
    ''' The pointer's position within the form at mouse down. Each move shifts the form by the
    ''' pointer's distance from this point, so the pointer keeps its place on the title while the
    ''' form follows.
    ''' </summary>
    Private m_DragStart As Point

    ''' <summary>
    ''' The handler also receives the form's own mouse events, but a drag starts only for a left
    ''' press while MouseIsOverControl(lblTitle) is true. Capturing the mouse keeps move events
    ''' arriving at the form when the pointer leaves the label. The timer is stopped for the drag
    ''' and restarted on mouse up.
    ''' </summary>
    Private Sub Title_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, lblTitle.MouseDown
        If MouseIsOverControl(lblTitle) Then
            If e.Button = MouseButtons.Left Then
                tmrManageMemories.Enabled = False
                Me.Capture = True
                m_DragStart = e.Location
                m_Dragging = True
            End If
        End If
    End Sub

    Private Sub Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, lblTitle.MouseMove
        If m_Dragging = True Then
            ' e.Location is measured from the form, which has already moved, so the offset from
            ' m_DragStart is the movement since the last shift. For example, a press at (10,5)
            ' followed by a move event at (14,3) moves the form by (4,-2).
            Me.Location = Me.Location + New Size(e.Location.X - m_DragStart.X, e.Location.Y - m_DragStart.Y)
            ' DoEvents lets the form repaint at its new position while the drag continues.
            Application.DoEvents()
        End If
    End Sub

    Private Sub Title_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, lblTitle.MouseUp
        If m_Dragging = True Then
            If e.Button = MouseButtons.Left Then
                ' SAVE FORM STARTING POSITION
                ManageMemoriesWindowPosition = Me.Location
            End If
            ' The drag ends for any button release; only a left release stores the new position.
            m_Dragging = False
            Me.Capture = False
        End If
        ' The timer is restarted on every mouse up, even when no drag took place.
        tmrManageMemories.Enabled = True
    End Sub
    'END FORM MOVEMENT CODES

    ' BROWSE BUTTON CLICK EVENT HANDLER
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Shows the save dialog for ExportToFile or the open dialog for ImportFromFile. For any
        ' other action neither dialog appears and only the remembered folder is updated.
        Try
            Dim ErrMsg As String = ""

            ' The export and import dialogs open in the folder used last.
            dlgExportFile.InitialDirectory = LastImportExportPath
            dlgImportFile.InitialDirectory = LastImportExportPath

            Select Case TransferAction
                Case TransferActions.ExportToFile
                    If dlgExportFile.ShowDialog = DialogResult.OK Then
                        txtFile.Text = dlgExportFile.FileName
                        pnlMemories.Visible = True
                        ' FORMAT_ExportToFile builds the export list but hides its panel, so the
                        ' program memories appear only after a target file is chosen here.
                        DisplayMemories(MyMemories)
                    Else
                        dlgExportFile.FileName = ""
                        txtFile.Text = ""
                    End If

                Case TransferActions.ImportFromFile
                    If dlgImportFile.ShowDialog = DialogResult.OK Then
                        dlgExportFile.InitialDirectory = LastImportExportPath
                        txtFile.Text = dlgImportFile.FileName
                        ' A failed read throws, and the catch below clears txtFile, so the timer
                        ' keeps Execute hidden.
                        If Not ProcessImportFile(dlgImportFile.FileName, ErrMsg) Then
                            Throw New ApplicationException(ErrMsg)
                        End If
                    Else
                        dlgImportFile.FileName = ""
                        txtFile.Text = ""
                    End If
            End Select

            ' Remembers the chosen file's folder for the next browse; a cancelled dialog leaves
            ' txtFile empty and resets the folder to MyInfo.DataPath.
            If String.IsNullOrEmpty(txtFile.Text) Then
                LastImportExportPath = MyInfo.DataPath
            Else
                LastImportExportPath = Path.GetDirectoryName(txtFile.Text)
            End If

        Catch ex As Exception
            MsgText = "Error opening file!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message
            MsgCaption = "OPEN FILE ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            txtFile.Text = ""
        End Try
    End Sub

    ' CLOSE BUTTON CLICK EVENT HANDLER
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' DIALOG CANCELLED
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ' CLEAR ALL MEMORIES SELECTIONS BUTTON CLICK EVENT HANDLER
    Private Sub btnClearAllMemories_Click(sender As Object, e As EventArgs) Handles btnClearAllMemories.Click
        Dim I As Integer

        ' Every action except NoActionSelected needs at least one selected line, so clearing the
        ' selection hides Execute on the next timer tick.
        For I = 0 To lstMemories.Items.Count - 1
            lstMemories.SetSelected(I, False)
        Next I
    End Sub

    ' CLEAR ALL GROUPS SELECTIONS BUTTON CLICK EVENT HANDLER
    Private Sub btnClearAllGroups_Click(sender As Object, e As EventArgs) Handles btnClearAllGroups.Click
        Dim I As Integer

        ' SetSelected raises SelectedIndexChanged, so each change runs
        ' lstGroups_SelectedIndexChanged, which also deselects the memories of each deselected
        ' group.
        For I = 0 To lstGroups.Items.Count - 1
            lstGroups.SetSelected(I, False)
        Next I
    End Sub

    ' EXECUTE BUTTON CLICK EVENT HANDLER
    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        ' Runs the routine for the chosen action. Each routine catches its own errors, so the
        ' reset after this Select is still reached after a failure.
        Select Case TransferAction
            Case TransferActions.DeleteFromProgram
                DeleteFromProgram()

            Case TransferActions.DeleteFromRadio
                DeleteFromRadio()

            Case TransferActions.ExportToFile
                ExportToFile()

            Case TransferActions.ExportToRadio
                ExportToRadio()

            Case TransferActions.ImportFromFile
                ImportFromFile()

            Case TransferActions.ImportFromRadio
                ImportFromRadio()

        End Select

        ' The reset runs FormatDisplay, which empties both lists and hides the panels, so an
        ' action must be chosen again before the next run.
        TransferAction = TransferActions.NoActionSelected
    End Sub

    ' DELETE FROM RADIO BUTTON CLICK EVENT HANDLER
    Private Sub btnDeleteFromRadio_Click(sender As Object, e As EventArgs) Handles btnDeleteFromRadio.Click
        ' Each action button only sets TransferAction; the property setter highlights the button,
        ' loads that action's memories and arranges the panels.
        TransferAction = TransferActions.DeleteFromRadio
    End Sub

    ' DELETE FROM PROGRAM BUTTON CLICK EVENT HANDLER
    Private Sub btnDeleteFromProgram_Click(sender As Object, e As EventArgs) Handles btnDeleteFromProgram.Click
        TransferAction = TransferActions.DeleteFromProgram
    End Sub

    ' EXPORT TO FILE BUTTON CLICK EVENT HANDLER
    Private Sub btnExportToFile_Click(sender As Object, e As EventArgs) Handles btnExportToFile.Click
        TransferAction = TransferActions.ExportToFile
    End Sub

    ' EXPORT TO RADIO BUTTON CLICK EVENT HANDLER
    Private Sub btnExportToRadio_Click(sender As Object, e As EventArgs) Handles btnExportToRadio.Click
        TransferAction = TransferActions.ExportToRadio
    End Sub

    ' IMPORT FROM FILE BUTTON CLICK EVENT HANDLER
    Private Sub btnImportFromFile_Click(sender As Object, e As EventArgs) Handles btnImportFromFile.Click
        TransferAction = TransferActions.ImportFromFile
    End Sub

    ' IMPORT FROM RADIO BUTTON CLICK EVENT HANDLER
    Private Sub btnImportFromRadio_Click(sender As Object, e As EventArgs) Handles btnImportFromRadio.Click
        TransferAction = TransferActions.ImportFromRadio
    End Sub

    ' MERGE BUTTON CLICK EVENT HANDLER
    Private Sub btnMerge_Click(sender As Object, e As EventArgs) Handles btnMerge.Click
        ' The transfer type can change at any time before Execute, because each routine reads it
        ' only when it runs.
        TransferType = enumTransferType.Merge
    End Sub

    ' REPLACE BUTTON CLICK EVENT HANDLER
    Private Sub btnReplace_Click(sender As Object, e As EventArgs) Handles btnReplace.Click
        TransferType = enumTransferType.Replace
    End Sub

    Private Sub btnSelectAllGroups_Click(sender As Object, e As EventArgs) Handles btnSelectAllGroups.Click
        Dim I As Integer

        For I = 0 To lstGroups.Items.Count - 1
            ' As with clearing, each SetSelected here runs the group handler, so selecting every
            ' group also selects every memory listed under those groups.
            lstGroups.SetSelected(I, True)
        Next
    End Sub

    Private Sub btnSelectAllMemories_Click(sender As Object, e As EventArgs) Handles btnSelectAllMemories.Click
        Dim I As Integer

        For I = 0 To lstMemories.Items.Count - 1
            lstMemories.SetSelected(I, True)
        Next
    End Sub

    ''' <summary>
    ''' Sets the selection of each memory line to match its group. A line belongs to a group when
    ''' the text before its first colon, trimmed and in upper case, equals the trimmed group name in
    ''' upper case. Every group is processed, including unselected ones, so selecting one group also
    ''' deselects any hand-picked memories in groups that are not selected.
    ''' </summary>
    Private Sub lstGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstGroups.SelectedIndexChanged
        Dim IsSelected As Boolean = False
        Dim strFields() As String
        Dim I As Integer
        Dim J As Integer

        For I = 0 To lstGroups.Items.Count - 1
            IsSelected = lstGroups.GetSelected(I)

            For J = 0 To lstMemories.Items.Count - 1
                strFields = Split(lstMemories.Items(J), ":")

                If Trim(strFields(0).ToUpper) = Trim(lstGroups.Items(I).ToUpper) Then
                    lstMemories.SetSelected(J, IsSelected)
                End If
            Next J

        Next I
    End Sub

    ''' <summary>
    ''' Sets Execute's visibility from the current form state instead of reacting to each control
    ''' event. The timer is switched off while the handler runs and back on at the end, so the
    ''' handler does not run again before it finishes.
    ''' </summary>
    Private Sub tmrManageMemories_Tick(sender As Object, e As EventArgs) Handles tmrManageMemories.Tick
        tmrManageMemories.Enabled = False
        Dim MemorySelected As Boolean = lstMemories.SelectedItems.Count > 0
        Dim FileSpecified As Boolean = txtFile.TextLength > 0

        ' The two file actions need both a file name and a selected line; the others need only a
        ' selected line. For example, ImportFromFile with a file loaded but nothing selected keeps
        ' Execute hidden, whatever Visible value a FORMAT_ routine set.
        Select Case TransferAction
            Case TransferActions.NoActionSelected
                btnExecute.Visible = False

            Case TransferActions.DeleteFromProgram
                btnExecute.Visible = MemorySelected

            Case TransferActions.DeleteFromRadio
                btnExecute.Visible = MemorySelected

            Case TransferActions.ExportToFile
                btnExecute.Visible = FileSpecified And MemorySelected

            Case TransferActions.ExportToRadio
                btnExecute.Visible = MemorySelected

            Case TransferActions.ImportFromFile
                btnExecute.Visible = FileSpecified And MemorySelected

            Case TransferActions.ImportFromRadio
                btnExecute.Visible = MemorySelected

        End Select

        tmrManageMemories.Enabled = True
    End Sub

    ''' <summary>
    ''' Pressing Enter in the file box loads the typed path as an import file, the same as picking
    ''' it in the open dialog; other keys reach the box as usual.
    ''' </summary>
    Private Sub txtFile_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFile.KeyPress
        Try
            Dim strErrMsg As String = ""

            If e.KeyChar = vbCr Then ' ENTER PRESSED
                ' Marks the Enter key as handled so the text box does not process it further.
                e.Handled = True

                ' CHECK THAT FILE EXISTS
                If Not File.Exists(txtFile.Text) Then Throw New ApplicationException("File not found!")
                ' ProcessImportFile reports failure through strErrMsg, which becomes the text of
                ' the error box.
                If Not ProcessImportFile(txtFile.Text, strErrMsg) Then
                    Throw New ApplicationException(strErrMsg)
                End If
            End If

        Catch ex As Exception
            MsgText = "Error opening file!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message
            MsgCaption = "OPEN FILE ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            txtFile.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Every assignment runs FormatDisplay, even one that repeats the current value, and so reloads
    ''' memories from the program or the radio.
    ''' </summary>
    Private Property TransferAction As TransferActions
        Get
            Return propTransferAction
        End Get
        Set(value As TransferActions)
            propTransferAction = value
            ' A FORMAT_ routine that cannot load its memories assigns NoActionSelected here, which
            ' runs FormatDisplay again from inside the first call.
            FormatDisplay(TransferAction)
        End Set
    End Property

    ''' <summary>
    ''' Setting the type colours the active button light green and returns the other button to the
    ''' normal face colour.
    ''' </summary>
    Private Property TransferType As enumTransferType
        Get
            Return propTransferType
        End Get
        Set(value As enumTransferType)
            propTransferType = value

            Select Case propTransferType
                Case enumTransferType.Replace
                    btnReplace.BackColor = Color.LightGreen
                    btnMerge.BackColor = SystemColors.ButtonFace

                Case enumTransferType.Merge
                    btnReplace.BackColor = SystemColors.ButtonFace
                    btnMerge.BackColor = Color.LightGreen

            End Select

        End Set
    End Property

    ''' <summary>
    ''' Reads every index from MemoryList first and deletes afterwards, so the loop over MemoryList
    ''' is not running while memories are removed. It stops at the first failure and returns False
    ''' with that message, and memories removed before the failure stay removed. A radio with no
    ''' memories returns True at once.
    ''' </summary>
    Private Function DeleteAllMemoriesFromRadio(Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim arrIndexes As New ArrayList

            For Each mem As Memory In SSDR.MyRadio.MemoryList
                arrIndexes.Add(mem.Index)
            Next

            If arrIndexes.Count > 0 Then
                For Each Index In arrIndexes
                    If Not DeleteMemoryFromRadioByIndex(Index, ErrMsg) Then
                        Throw New ApplicationException(ErrMsg)
                    End If
                Next
            End If

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks the memory up by its radio index and calls Remove on the result. Any exception from
    ''' the lookup or the removal is returned as False with its message.
    ''' </summary>
    Private Function DeleteMemoryFromRadioByIndex(Index As Integer, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim mem As Memory = SSDR.MyRadio.FindMemoryByIndex(Index)
            mem.Remove()

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks the radio's memory list for the first memory whose group, name, frequency and mode
    ''' equal those of the given strucMemoryList, then fetches that memory again by its index into
    ''' mem. When nothing matches, it returns False with "Memory not found!" and leaves mem as it
    ''' was passed in.
    ''' </summary>
    Private Function FindMemory(ByVal ml As strucMemoryList, ByRef mem As Memory, Optional ByRef ErrMsg As String = "") As Boolean
        ' FIND SPECIFIED MEMORY
        Try
            For Each Mem1 As Memory In SSDR.MyRadio.MemoryList
                If Mem1.Group = ml.Group And Mem1.Name = ml.Name And Mem1.Freq = ml.Freq And Mem1.Mode = ml.Mode Then
                    mem = SSDR.MyRadio.FindMemoryByIndex(Mem1.Index)
                    Return True
                End If
            Next

            ErrMsg = "Memory not found!"
            Return False

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compares two rows on the named columns only and returns False at the first difference. The
    ''' comparison is late-bound on Object values, so string columns compare without case under
    ''' Option Compare Text. Any exception while reading or comparing also gives False, which makes
    ''' MergeMemories add the row.
    ''' </summary>
    Private Function MemoriesAreEqual(ByRef drMem1 As DataRow, ByRef drMem2 As DataRow,
            strFields As String()) As Boolean

        Try
            For Each fld As String In strFields
                If drMem1(fld) <> drMem2(fld) Then Return False
            Next

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when some radio memory has the same group, name, frequency and mode as the given
    ''' memory. ExportToRadio makes the same test inline against its data row.
    ''' </summary>
    Private Function MemoryInRadio(mem As strucMemory) As Boolean
        For Each mem1 As Memory In SSDR.MyRadio.MemoryList
            If mem1.Group = mem.Memory.Group And mem1.Name = mem.Memory.Name And
                    mem1.Freq = mem.Memory.Freq And mem1.Mode = mem.Memory.Mode Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Copies each source row into the target unless a target row already has the same Group, Name,
    ''' Frequency and Mode. The target includes rows added earlier in this loop, so repeats within
    ''' the source are added only once. For example, a target of A and B with a source of B, C and C
    ''' ends as A, B and C. Every source row scans the whole target, so the time grows with source
    ''' rows times target rows.
    ''' </summary>
    Private Function MergeMemories(ByRef dtTarget As DataTable, dtSource As DataTable,
                                   Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim booAdd As Boolean

            For I As Integer = 0 To dtSource.Rows.Count - 1
                booAdd = True

                For J As Integer = 0 To dtTarget.Rows.Count - 1
                    If MemoriesAreEqual(dtTarget.Rows(J), dtSource.Rows(I), {"Group", "Name", "Frequency", "Mode"}) Then
                        booAdd = False
                        Exit For
                    End If
                Next

                If booAdd Then dtTarget.ImportRow(dtSource(I))
            Next

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the file into FileMemories, then shows the transfer-type and memory panels and lists
    ''' the file's memories. On failure callers receive ErrMsg as GetFileMemories left it, not the
    ''' longer message built in this throw.
    ''' </summary>
    Private Function ProcessImportFile(strFile As String, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            If Not GetFileMemories(strFile, FileMemories, ErrMsg) Then Throw New ApplicationException(
                        "Error getting memories from file!" & vbCrLf & vbCrLf &
                        "ERROR:  " & ErrMsg)

            pnlTransferType.Visible = True
            pnlMemories.Visible = True
            pnlMemories.Enabled = True
            DisplayMemories(FileMemories)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After confirmation, each selected line is parsed back into group, name, frequency and mode,
    ''' and every matching row of the Memories table is deleted, so duplicate copies of a memory go
    ''' together. Changes are accepted and written to MemoriesDataFile only after the loop. An error
    ''' part-way leaves the earlier rows marked deleted in the dataset but not saved.
    ''' </summary>
    Private Sub DeleteFromProgram()
        Try
            Dim ErrMsg As String = ""
            Dim ml As New strucMemoryList
            Dim Index As Integer
            Dim drowMems() As DataRow
            Dim strCriteria As String = ""

            If lstMemories.SelectedItems.Count = 0 Then
                MsgText = "You must select one or more memories to be deleted!"
                MsgCaption = "NO MEMORIES SELECTED"
                CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            Else
                MsgText = "WARNING:  You are about to delete memories from the program." &
                    vbCrLf & vbCrLf &
                    "Are you certain that you want to continue?"

                MsgCaption = "CONFIRM DELETE MEMORIES"
                CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation _
                    Or MsgBoxStyle.YesNo _
                    Or MsgBoxStyle.Critical _
                    Or MsgBoxStyle.Question, Nothing, 440, Me.Handle)

                If CustMsgBox.Result = MsgBoxResult.Yes Then
                    For Index = 0 To lstMemories.Items.Count - 1
                        If lstMemories.GetSelected(Index) Then
                            If Not ParseListBoxItem(lstMemories.Items(Index), ml, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                            ' Single quotes are doubled for the filter syntax, so a name such as
                            ' Joe's Net becomes 'Joe''s Net'; Frequency is compared as a number
                            ' and so is not quoted.
                            strCriteria = "Group ='" & Replace(ml.Group, "'", "''") & "' AND " &
                                "Name='" & Replace(ml.Name, "'", "''") & "' AND " &
                                "Frequency=" & ml.Freq.ToString & " AND " &
                                "Mode='" & Replace(ml.Mode, "'", "''") & "'"

                            ' GET ROWS FOR SELECTED ROW
                            drowMems = dsMemories.Tables("Memories").Select(strCriteria)
                            For Each dr As DataRow In drowMems
                                dr.Delete()
                            Next

                            ' Deselecting each processed line lets the timer hide Execute once the
                            ' selection is empty.
                            lstMemories.SetSelected(Index, False)
                        End If
                    Next

                    ' SAVE XML FILE TO DISK
                    dsMemories.AcceptChanges()
                    ' AcceptChanges removes the rows marked deleted from the table before it is
                    ' written, so the saved file no longer contains them.
                    If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                    ' TO RE-ORDER FAVORITES DATAGRIDVIEW ORD BY FIELD
                    If DisplayFavorites Then
                        ' The favorites window is closed and shown again only while it is
                        ' displayed.
                        frmFavorites.Close()
                        frmFavorites.Show()
                    End If
                End If
            End If

        Catch ex As Exception
            MsgText = "Error deleting memories from program! '" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message
            MsgCaption = "ERROR DELETING MEMORIES"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, each selected line is parsed, and the first radio memory with the same
    ''' group, name, frequency and mode is removed, with the progress bar updated on the way. A line
    ''' with no match in the radio is skipped without a message. The timer stays off and the wait
    ''' cursor stays on for the whole run. The list is emptied and the cursor restored whether or
    ''' not an error occurred.
    ''' </summary>
    Private Sub DeleteFromRadio()
        tmrManageMemories.Enabled = False
        Dim MousePointer As Cursor = Cursor
        Cursor = Cursors.WaitCursor

        Try
            Dim ml As New strucMemoryList
            ' mem starts as a memory object for index 0 on the radio; FindMemory replaces it only
            ' when a match is found, and Remove is called only in that case.
            Dim mem As New Memory(SSDR.MyRadio, 0)
            Dim Index As Integer

            ' These locals are declared inside Try, so the Catch block below still uses the
            ' form-level MsgText, MsgCaption and CustMsgBox of the same names.
            Dim MsgText As String = "WARNING:  You are about to delete memories stored in your radio." &
                vbCrLf & vbCrLf &
                "Are you certain that you want to continue?"
            Dim MsgCaption As String = "CONFIRM DELETE MEMORIES"
            Dim CustMsgBox As New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation _
                Or MsgBoxStyle.YesNo _
                Or MsgBoxStyle.Critical _
                Or MsgBoxStyle.Question, Nothing, 440, Me.Handle)

            If CustMsgBox.Result = MsgBoxResult.Yes Then
                Dim ErrMsg As String = ""
                Dim TotalMemoriesSelected As Integer = lstMemories.SelectedItems.Count

                ' The count is taken before the loop because the loop deselects lines as it goes.
                ' Math.Min keeps Value within range, so three selected lines show 1 of 3, 2 of 3
                ' and 3 of 3.
                pbProgress.Maximum = TotalMemoriesSelected
                pbProgress.Value = 0
                pnlProgress.Visible = True

                For Index = 0 To lstMemories.Items.Count - 1
                    If lstMemories.GetSelected(Index) Then
                        pbProgress.Value =
                            Math.Min(pbProgress.Value + 1, pbProgress.Maximum)
                        lblProgress.Text = "Deleting memory " & pbProgress.Value.ToString &
                            " of " & TotalMemoriesSelected.ToString
                        ' Refresh repaints the progress panel at once, because the loop holds the
                        ' UI thread between removals.
                        pnlProgress.Refresh()

                        If Not ParseListBoxItem(lstMemories.Items(Index), ml, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                        If FindMemory(ml, mem, ErrMsg) Then
                            mem.Remove()
                        End If

                        ' DoEvents lets pending window messages run, and the sleep adds a 50 ms
                        ' pause between removals.
                        Application.DoEvents()
                        lstMemories.SetSelected(Index, False)
                        Threading.Thread.Sleep(50)
                    End If
                Next
            End If

        Catch ex As Exception
            MsgText = "Error deleting memories from radio" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message & vbCrLf &
                "---------" &
                ex.ToString
            MsgCaption = "ERROR DELETING MEMORIES"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try

        ' The list is emptied even after a partial run; Execute resets the action right after this
        ' routine returns.
        lstMemories.Items.Clear()
        pnlProgress.Visible = False
        Cursor = MousePointer
        tmrManageMemories.Enabled = True
    End Sub

    ''' <summary>
    ''' Widths DisplayMemories padded the group and name to, kept so ShownMemory can rebuild a line.
    ''' </summary>
    Private mlMaxGrp As Integer
    Private mlMaxName As Integer

    ''' <summary>
    ''' The memory shown on line I. lstMemories is sorted, so line I is not Memories(I).
    ''' </summary>
    Private Function ShownMemory(Memories As List(Of strucMemory), I As Integer) As strucMemory
        ' First throws when no entry produces exactly the text at line I, so the widths must be
        ' the ones DisplayMemories used for this same list. Two memories with identical display
        ' text both map to the first one.
        Return Memories.First(Function(m) m.DisplayString(mlMaxGrp, mlMaxName) = lstMemories.Items(I))
    End Function

    ''' <summary>
    ''' Rebuilds both lists from the given memories. It first finds the longest group and name so
    ''' every line uses the same widths, then adds each group once and one line per memory. For
    ''' example, groups HF and Local with names Net and Beacon give widths 5 and 6 for every line.
    ''' An empty list shows one placeholder line in each box and disables the memory panel, so a
    ''' placeholder cannot be selected.
    ''' </summary>
    Private Sub DisplayMemories(Memories As List(Of strucMemory))
        mlMaxGrp = 0
        mlMaxName = 0
        Dim ml As New strucMemoryList

        lstMemories.Items.Clear()
        lstGroups.Items.Clear()

        If Memories.Count = 0 Then
            lstGroups.Items.Add("--- No groups to select ---")
            lstMemories.Items.Add("--- No memories to select ---")
            pnlMemories.Enabled = False
        Else
            ' GET MAX WIDTHS OF GROUP AND NAME FIELDS WITH MEMORY LIST
            For Each mem As strucMemory In Memories
                mlMaxGrp = Math.Max(mem.Memory.Group.Length, mlMaxGrp)
                mlMaxName = Math.Max(mem.Memory.Name.Length, mlMaxName)
            Next

            For Each mem As strucMemory In Memories
                ' Items.Contains uses exact string equality, so groups that differ only in case
                ' are listed as separate groups.
                If Not lstGroups.Items.Contains(mem.Memory.Group) Then
                    lstGroups.Items.Add(mem.Memory.Group)
                End If

                ' The same strucMemoryList is refilled for each memory, and only the text it
                ' returns is kept in the list.
                ml.Populate(mem.Memory)
                lstMemories.Items.Add(ml.GetString(mlMaxGrp, mlMaxName))
            Next

            pnlMemories.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the selected program memories to txtFile as a CSV file. The file gets a header line,
    ''' then one line per selected memory, with each memory looked up again in the Memories table by
    ''' group, name, frequency and mode. Offset direction and tone mode are written as enum names.
    ''' When several rows match, only the first is written. The file is replaced only after every
    ''' line is built, so a failure part-way leaves any existing file as it was.
    ''' </summary>
    Private Sub ExportToFile()
        Try
            Dim ErrMsg As String = ""
            Dim dr() As DataRow = Nothing
            Dim fields As New List(Of String)
            Dim ml As New strucMemoryList
            Dim strCriteria As String = ""

            ' This throw is caught below, so the message appears inside the export error box.
            If lstMemories.SelectedItems.Count = 0 Then Throw New ApplicationException("You must select at least one memory to export!")

            ' ADD CSV FILE HEADERS
            Dim CsvLines As New List(Of String)

            fields.Clear()
            fields.AddRange({"",
                "OWNER",
                "GROUP",
                "FREQ",
                "NAME",
                "MODE",
                "STEP",
                "OFFSET_DIRECTION",
                "REPEATER_OFFSET",
                "TONE_MODE",
                "TONE_VALUE",
                "RF_POWER",
                "RX_FILTER_LOW",
                "RX_FILTER_HIGH",
                "HIGHLIGHT",
                "HIGHLIGHT_COLOR",
                "SQUELCH",
                "SQUELCH_LEVEL",
                "RTTY_MARK",
                "RTTY_SHIFT",
                "DIGL_OFFSET",
                "DIGU_OFFSET",
                "SCAN_LOCKOUT",
                "PANADAPTER_WIDTH",
                "TRANSMIT_PROFILE",
                "MICROPHONE_PROFILE",
                "FAVORITES_BUTTON",
                "FAVORITES_LABEL",
                "FAVORITES_BACKCOLOR",
                "FAVORITES_TEXTCOLOR"}
            )
            ' CsvLines collects every output line, header first. The header's first column is
            ' blank and each data line puts MEMORY there, giving 30 columns; the 29 named columns
            ' must stay in the same order as the values built below.
            CsvLines.Add(Join(fields.ToArray, ","))

            For I As Integer = 0 To lstMemories.Items.Count - 1
                If lstMemories.GetSelected(I) Then
                    If Not ParseListBoxItem(lstMemories.Items(I), ml, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                    strCriteria = "Group='" & Replace(ml.Group, "'", "''") & "' AND " &
                        "Name='" & Replace(ml.Name, "'", "''") & "' AND " &
                        "Frequency=" & ml.Freq.ToString & " AND " &
                        "Mode='" & Replace(ml.Mode, "'", "''") & "'"

                    dr = dsMemories.Tables("Memories").Select(strCriteria)
                    ' When a selected line has no matching row, the whole export stops and no file
                    ' is written.
                    If dr.Length = 0 Then Throw New ApplicationException("Memory not found!" & vbCrLf &
                        "ERROR:  " & ErrMsg)

                    ' ADD MEMORY DATA
                    fields.Clear()
                    ' NoNull is given a type and a fallback for each column, such as USB for Mode
                    ' and WhiteSmoke and Black for the favorites colours.
                    fields.AddRange({"MEMORY",
                        NoNull(dr(0)("Owner"), GetType(String), ""),
                        NoNull(dr(0)("Group"), GetType(String), ""),
                        NoNull(dr(0)("Frequency"), GetType(Double), 0.0).ToString,
                        NoNull(dr(0)("Name"), GetType(String), ""),
                        NoNull(dr(0)("Mode"), GetType(String), "USB"),
                        NoNull(dr(0)("Step"), GetType(Integer), 0).ToString,
                        CType(NoNull(dr(0)("OffsetDirection"), GetType(Integer), 0), FMTXOffsetDirection).ToString,
                        NoNull(dr(0)("RepeaterOffset"), GetType(Double), 0.0).ToString,
                        CType(NoNull(dr(0)("ToneMode"), GetType(Integer), 0), FMToneMode).ToString,
                        NoNull(dr(0)("ToneValue"), GetType(String), ""),
                        NoNull(dr(0)("RFPower"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("RXFilterLow"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("RXFilterHigh"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("Highlight"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("HighlightColor"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("SquelchOn"), GetType(Boolean), False),
                        NoNull(dr(0)("SquelchLevel"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("RTTYMark"), GetType(Short), 0).ToString,
                        NoNull(dr(0)("RTTYShift"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("DIGLOffset"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("DIGUOffset"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("ScanLockout"), GetType(Boolean), False).ToString,
                        NoNull(dr(0)("PanadapterBandwidth"), GetType(Double), 0.0).ToString,
                        NoNull(dr(0)("TXprofile"), GetType(String), ""),
                        NoNull(dr(0)("MicProfile"), GetType(String), ""),
                        NoNull(dr(0)("FavoritesButton"), GetType(Integer), 0).ToString,
                        NoNull(dr(0)("FavoritesLabel"), GetType(String), ""),
                        NoNull(dr(0)("FavoritesBackColor"), GetType(String), "WhiteSmoke"),
                        NoNull(dr(0)("FavoritesTextColor"), GetType(String), "Black")
                    })
                    ' A value holding a comma or a quote is written in quotes, its quotes doubled,
                    ' so it stays one column.
                    CsvLines.Add(Join(fields.Select(Function(v) If(v.Contains(",") Or v.Contains(""""), """" & v.Replace("""", """""") & """", v)).ToArray, ","))

                    ' DESELECT ITEM
                    lstMemories.SetSelected(I, False)
                End If
            Next I

            ' The file is written only here, after the loop, and then holds the header followed by
            ' one line per exported memory.
            If File.Exists(txtFile.Text) Then File.Delete(txtFile.Text)
            File.WriteAllLines(txtFile.Text, CsvLines)

        Catch ex As Exception
            MsgText = "Error saving memories to file!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message & vbCrLf &
                "---------" &
                ex.ToString
            MsgCaption = "MEMORY EXPORT ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected program memories into the radio. Replace first clears the radio through
    ''' SSDR.ClearMemories, before any selected line is read. Each line is then parsed and its row
    ''' found in the Memories table, and SSDR.AddMemory adds it unless the radio already holds a
    ''' memory with the same group, name, frequency and mode. Any failure stops the loop. The
    ''' memories added before it stay in the radio, and after Replace the radio holds only those.
    ''' </summary>
    Private Sub ExportToRadio()
        tmrManageMemories.Enabled = False
        Dim MousePointer As Cursor = Cursor
        Dim ErrMsg As String = ""
        Dim dr As DataRow() = Nothing
        Dim mem As MemoryData = Nothing
        Dim strCriteria As String = ""
        Dim ml As New strucMemoryList

        ' NOTE:  THE COMMAND 'package add_memory' and 'package remove_memory' CAUSES THE
        ' RADIO TO HALT PROGRAM EXECUTION.  IT DOES, HOWEVER, RESUME AFTER APPROX. 10 SECONDS.
        ' THEREFORE, THE CURSOR WILL BE CHANGED TO AN HOURGLASS WHILE THESE COMMANDS ARE 
        ' BEING EXECUTED.

        Cursor = Cursors.WaitCursor

        Try
            ' DELETE ALL EXISTING MEMORIES FROM RADIO
            If TransferType = enumTransferType.Replace Then
                SSDR.ClearMemories()
            End If

            ' TRANSFER NEW MEMORIES
            Dim TotalMemoriesSelected As Integer = lstMemories.SelectedIndices.Count

            pbProgress.Maximum = TotalMemoriesSelected
            pbProgress.Value = 0
            pnlProgress.Visible = True

            For I = 0 To lstMemories.Items.Count - 1
                If lstMemories.GetSelected(I) Then
                    pbProgress.Value =
                            Math.Min(pbProgress.Value + 1, pbProgress.Maximum)
                    lblProgress.Text = "Exporting memory " & pbProgress.Value.ToString &
                            " of " & TotalMemoriesSelected.ToString
                    ' Me.Refresh repaints the whole form before each memory, since the radio
                    ' commands below hold the UI thread.
                    Me.Refresh()

                    ParseListBoxItem(lstMemories.Items(I), ml)

                    strCriteria = "Group='" & Replace(ml.Group, "'", "''") & "' AND " &
                        "Name='" & Replace(ml.Name, "'", "''") & "' AND " &
                        "Frequency=" & ml.Freq.ToString & " AND " &
                        "Mode='" & Replace(ml.Mode, "'", "''") & "'"

                    dr = dsMemories.Tables("Memories").Select(strCriteria)
                    If dr.Length = 0 Then Throw New ApplicationException("Memory not found!" & vbCrLf &
                        "ERROR:  " & ErrMsg)

                    ' CHECK THAT MEMORY DOES NOT EXIST
                    Dim Exists As Boolean = False
                    ' The row values are Object, so this comparison is late-bound; under Option
                    ' Compare Text, group, name and mode match regardless of case.
                    For Each Mem1 As Memory In SSDR.MyRadio.MemoryList
                        If Mem1.Group = dr(0)("Group") And
                               Mem1.Name = dr(0)("Name") And
                               Mem1.Freq = dr(0)("Frequency") And
                               Mem1.Mode = dr(0)("Mode") Then
                            Exists = True
                            Exit For
                        End If
                    Next

                    If Not Exists Then
                        ' CONVERT MEMORY DATA FROM DATAROW TO MEMORY STRUCTURE
                        mem = New MemoryData()
                        ' MemoryFromDataRow and AddMemory both report failure through ErrMsg,
                        ' which becomes the thrown message and ends the loop.
                        If Not MemoryFromDataRow(dr(0), mem, ErrMsg) Then Throw New ApplicationException(ErrMsg)

                        ' ADD MEMORY TO RADIO
                        If Not SSDR.AddMemory(mem, ErrMsg) Then Throw New ApplicationException(ErrMsg)
                    End If

                    lstMemories.SetSelected(I, False)
                End If
            Next I

        Catch ex As Exception
            MsgText = "Error saving memories to radio!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message & vbCrLf &
                "---------" &
                ex.ToString
            MsgCaption = "MEMORY EXPORT ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try

        ' The list is emptied whether or not the export finished, and the cursor and timer are
        ' restored after it.
        lstMemories.Items.Clear()
        pnlProgress.Visible = False
        Cursor = MousePointer
        tmrManageMemories.Enabled = True
    End Sub

    ''' <summary>
    ''' Layout for backing up to an XML database file: it shows only the file panel and Execute. The
    ''' doubled ampersand displays as a single &amp; in the label and button text.
    ''' </summary>
    Private Sub FORMAT_Backup()
        btnExecute.Visible = True
        pnlFile.Visible = True
        lblFile.Text = "Select Database (.xml) File to Backup Memories && Favorites To"
        pnlTransferType.Visible = False
        pnlMemories.Visible = False
        btnExecute.Text = "Backup Memories && Favorites to Database File"
    End Sub

    ''' <summary>
    ''' Loads the program memories and shows only the memory panel. If loading fails, the action is
    ''' set back to NoActionSelected, and the lines below still run with MyMemories as the load left
    ''' it.
    ''' </summary>
    Private Sub FORMAT_DeleteFromProgram()
        Dim strErrMsg As String = ""

        ' FormatDisplay has just reset every button in pnlAction to the face colour, so only the
        ' active action's button is light blue.
        btnDeleteFromProgram.BackColor = Color.LightBlue

        ' GET PROGRAM MEMORIES
        If Not GetMyMemories(dsMemories, MyMemories, strErrMsg) Then
            MsgText = "Error getting program memories!" & vbCrLf & vbCrLf &
                "ERROR:  " & strErrMsg
            MsgCaption = "MEMORY ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            TransferAction = TransferActions.NoActionSelected
        End If

        pnlFile.Visible = False
        pnlTransferType.Visible = False
        pnlMemories.Visible = True
        lblMemories.Text = "Select Memories to Delete from Program"
        btnExecute.Text = "Delete Memories from SDRMemory6k"
        DisplayMemories(MyMemories)
    End Sub

    ''' <summary>
    ''' Loads the radio's memories through GetRadioMemories and lists them for deletion; Replace and
    ''' Merge do not apply, so the transfer-type panel is hidden.
    ''' </summary>
    Private Sub FORMAT_DeleteFromRadio()
        Dim strErrMsg As String = ""

        btnDeleteFromRadio.BackColor = Color.LightBlue

        ' GET RADIO MEMORIES
        If Not GetRadioMemories(RadioMemories, strErrMsg) Then
            MsgText = "Error getting memories from radio!" & vbCrLf & vbCrLf &
                "ERROR:  " & strErrMsg
            MsgCaption = "MEMORY ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            TransferAction = TransferActions.NoActionSelected
        End If

        ' This visibility lasts only until the next timer tick, which hides Execute again until a
        ' line is selected.
        btnExecute.Visible = True
        pnlFile.Visible = False
        pnlTransferType.Visible = False
        pnlMemories.Visible = True
        lblMemories.Text = "Select Memories to Delete from Radio"
        btnExecute.Text = "Delete Memories from Radio"
        DisplayMemories(RadioMemories)
    End Sub

    ''' <summary>
    ''' Builds the export list now but keeps its panel hidden; btnBrowse_Click shows it after a file
    ''' is chosen, and the cleared txtFile keeps Execute hidden until then.
    ''' </summary>
    Private Sub FORMAT_ExportToFile()
        Dim strErrMsg As String = ""

        btnExportToFile.BackColor = Color.LightBlue

        ' GET PROGRAM MEMORIES
        If Not GetMyMemories(dsMemories, MyMemories, strErrMsg) Then
            MsgText = "Error getting program memories!" & vbCrLf & vbCrLf &
                "ERROR:  " & strErrMsg
            MsgCaption = "MEMORY ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            TransferAction = TransferActions.NoActionSelected
        End If

        txtFile.Text = ""
        btnExecute.Visible = True
        lblFile.Text = "Select File to Export Memories To"
        pnlFile.Visible = True
        pnlTransferType.Visible = False
        pnlMemories.Visible = False
        lblMemories.Text = "Select Memories to Export to File"
        btnExecute.Text = "Export Memories to File"

        DisplayMemories(MyMemories)
    End Sub

    ''' <summary>
    ''' The transfer-type panel is shown because Replace clears the radio before exporting, while
    ''' Merge keeps the memories already in the radio.
    ''' </summary>
    Private Sub FORMAT_ExportToRadio()
        Dim strErrMsg As String = ""

        btnExportToRadio.BackColor = Color.LightBlue

        ' GET PROGRAM MEMORIES
        If Not GetMyMemories(dsMemories, MyMemories, strErrMsg) Then
            MsgText = "Error getting program memories!" & vbCrLf & vbCrLf &
                "ERROR:  " & strErrMsg
            MsgCaption = "MEMORY ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            TransferAction = TransferActions.NoActionSelected
        End If

        btnExecute.Visible = True
        pnlFile.Visible = False
        pnlTransferType.Visible = True
        pnlMemories.Visible = True
        lblMemories.Text = "Select Memories to Export to Radio"
        btnExecute.Text = "Export Memories to Radio"
        DisplayMemories(MyMemories)
    End Sub

    ''' <summary>
    ''' Nothing is loaded here. The lists stay empty until ProcessImportFile runs, either from the
    ''' open dialog or from Enter in the file box.
    ''' </summary>
    Private Sub FORMAT_ImportFromFile()
        btnImportFromFile.BackColor = Color.LightBlue
        txtFile.Text = ""
        lstGroups.Items.Clear()
        lstMemories.Items.Clear()

        btnExecute.Visible = True
        lblFile.Text = "Select File to Import Memories From"
        pnlFile.Visible = True
        pnlTransferType.Visible = False
        pnlMemories.Visible = False
        lblMemories.Text = "Select Memories to Import from File"
        btnExecute.Text = "Import Memories from File"
    End Sub

    ''' <summary>
    ''' For this action, Replace and Merge decide whether the program's memories are cleared before
    ''' the selected radio memories are added.
    ''' </summary>
    Private Sub FORMAT_ImportFromRadio()
        Dim strErrMsg As String = ""

        btnImportFromRadio.BackColor = Color.LightBlue

        ' GET RADIO MEMORIES
        If Not GetRadioMemories(RadioMemories, strErrMsg) Then
            MsgText = "Error getting memories from radio!" & vbCrLf & vbCrLf &
                "ERROR:  " & strErrMsg
            MsgCaption = "MEMORY ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            TransferAction = TransferActions.NoActionSelected
        End If

        btnExecute.Visible = True
        pnlFile.Visible = False
        pnlTransferType.Visible = True
        pnlMemories.Visible = True
        lblMemories.Text = "Select Memories to Import from Radio"
        btnExecute.Text = "Import Memories from Radio"
        DisplayMemories(RadioMemories)
    End Sub

    ''' <summary>
    ''' Hides every panel and blanks the Execute text; the timer also keeps Execute hidden while no
    ''' action is selected.
    ''' </summary>
    Private Sub FORMAT_NoActionSelected()
        btnExecute.Visible = False
        pnlFile.Visible = False
        pnlTransferType.Visible = False
        pnlMemories.Visible = False
        btnExecute.Text = ""
    End Sub

    ''' <summary>
    ''' Layout for restoring from an XML database file; like FORMAT_Backup, it shows only the file
    ''' panel and Execute.
    ''' </summary>
    Private Sub FORMAT_Restore()
        btnExecute.Visible = True
        pnlFile.Visible = True
        lblFile.Text = "Select Database (.xml) File to Restore Memories && Favorites From"
        pnlTransferType.Visible = False
        pnlMemories.Visible = False
        btnExecute.Text = "Restore Memories && Favorites from Database File"
    End Sub

    ''' <summary>
    ''' Returns every control in pnlAction to the face colour and empties both lists, then calls the
    ''' FORMAT_ routine for the action, which highlights its button, loads its memories and arranges
    ''' the panels. Control is typed Object, so BackColor is set through late binding.
    ''' </summary>
    Private Sub FormatDisplay(XferType As TransferActions)
        For Each Control As Object In pnlAction.Controls
            Control.BackColor = SystemColors.ButtonFace
        Next

        lstGroups.Items.Clear()
        lstMemories.Items.Clear()

        Select Case XferType
            Case TransferActions.NoActionSelected
                FORMAT_NoActionSelected()

            Case TransferActions.DeleteFromProgram
                FORMAT_DeleteFromProgram()

            Case TransferActions.DeleteFromRadio
                FORMAT_DeleteFromRadio()

            Case TransferActions.ExportToFile
                FORMAT_ExportToFile()

            Case TransferActions.ExportToRadio
                FORMAT_ExportToRadio()

            Case TransferActions.ImportFromFile
                FORMAT_ImportFromFile()

            Case TransferActions.ImportFromRadio
                FORMAT_ImportFromRadio()

        End Select
    End Sub

    ''' <summary>
    ''' Builds a table with the Memories schema that holds the selected file memories. Each line is
    ''' matched through ShownMemory and converted with DataRowFromMemory. The table is then merged
    ''' into the program's table, which Replace empties first, and the result is saved to
    ''' MemoriesDataFile. Each new row keeps the Index that dt.NewRow gave it rather than the one
    ''' DataRowFromMemory produced.
    ''' </summary>
    Private Sub ImportFromFile()
        Try
            Dim ErrMsg As String = "Error importing memories from file!" & vbCrLf & vbCrLf &
                "ERROR:  "

            ' GET ONLY SELECTED MEMORIES
            Dim dt As DataTable = dsMemories.Tables("Memories").Clone

            ' ENSURE THAT THE NEW TABLE HAS THE SAME COLUMNS AS THE ORIGINAL
            For I = 0 To lstMemories.Items.Count - 1
                If lstMemories.GetSelected(I) Then
                    Dim drNew As DataRow = dt.NewRow
                    ' ShownMemory matches by the text at position I, so it must run while
                    ' FileMemories and the widths still belong to the displayed list.
                    Dim drCopy As DataRow = DataRowFromMemory(ShownMemory(FileMemories, I))
                    drCopy("Index") = drNew("Index")
                    drNew.ItemArray = drCopy.ItemArray
                    dt.Rows.Add(drNew)
                    lstMemories.SetSelected(I, False)
                End If
            Next

            ' AcceptChanges marks the new rows unchanged; ImportRow carries that state into the
            ' program's table.
            dt.AcceptChanges()

            ' IF TRANSFER TYPE = REPLACE, CLEAR ALL MEMORIES FROM EXISTING MEMORY STRUCTURE
            If TransferType = enumTransferType.Replace Then
                ' Rows.Clear removes the rows outright rather than marking them deleted, so no
                ' deleted rows remain for the merge or the save.
                dsMemories.Tables("Memories").Rows.Clear()
            End If

            ' MERGE NEW MEMORIES INTO EXISTING STRUCTURE
            If Not MergeMemories(dsMemories.Tables("Memories"), dt, ErrMsg) Then Throw New ApplicationException(
                    "Error merging memory data!")

            ' SAVE XML FILE TO DISK
            If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then
                MsgText = "Error saving memory data!"
                MsgCaption = "MEMORY SAVE ERROR"
                CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
            End If

            ' TO RE-ORDER FAVORITES DATAGRIDVIEW ORD BY FIELD
            If DisplayFavorites Then
                frmFavorites.Close()
                frmFavorites.Show()
            End If

        Catch ex As Exception
            MsgText = "Error importing memories from file!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message
            MsgCaption = "FILE IMPORT ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as ImportFromFile. The difference is that each selected line is
    ''' mapped through ShownMemory to its radio index, and the memory is fetched again from the
    ''' radio by that index before conversion. A save failure here is thrown and shown as an import
    ''' error.
    ''' </summary>
    Private Sub ImportFromRadio()
        Try
            Dim ErrMsg As String = ""

            ' GET ONLY SELECTED MEMORIES
            Dim dt As DataTable = dsMemories.Tables("Memories").Clone

            ' ENSURE THAT THE NEW TABLE HAS THE SAME COLUMNS AS THE ORIGINAL
            Dim drNew As DataRow
            Dim drCopy As DataRow
            Dim mem As strucMemory

            For I = 0 To lstMemories.Items.Count - 1
                If lstMemories.GetSelected(I) Then
                    mem = New strucMemory
                    mem.Initialize(SSDR.MyRadio)
                    mem.Memory =
                        SSDR.MyRadio.FindMemoryByIndex(ShownMemory(RadioMemories, I).Memory.Index)
                    drCopy = DataRowFromMemory(mem)
                    drNew = dt.NewRow
                    ' As in the file import, each row keeps the Index assigned by dt.NewRow
                    ' instead of the converted memory's own.
                    drCopy("Index") = drNew("Index")
                    drNew.ItemArray = drCopy.ItemArray
                    dt.Rows.Add(drNew)
                End If
            Next

            dt.AcceptChanges()

            ' IF TRANSFER TYPE = REPLACE, CLEAR ALL MEMORIES FROM EXISTING MEMORY STRUCTURE
            If TransferType = enumTransferType.Replace Then
                dsMemories.Tables("Memories").Rows.Clear()
            End If

            ' MERGE NEW MEMORIES INTO EXISTING STRUCTURE
            If Not MergeMemories(dsMemories.Tables("Memories"), dt, ErrMsg) Then Throw New ApplicationException(
                    "Error merging memory data!" & vbCrLf & vbCrLf &
                    "ERROR:  " & ErrMsg)

            ' SAVE XML FILE TO DISK
            If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then Throw New ApplicationException(
                    "Error saving memory data!" & vbCrLf & vbCrLf &
                    "ERROR:  " & ErrMsg)

        Catch ex As Exception
            MsgText = "Error importing memories from radio!" & vbCrLf & vbCrLf &
                "ERROR:  " & ex.Message
            MsgCaption = "MEMORY IMPORT ERROR"
            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, MsgBoxStyle.Exclamation, Nothing, 440, Me.Handle)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the row's columns into the MemoryData fields one by one through late-bound
    ''' conversion. A null column other than ToneValue, or a value that cannot convert, raises an
    ''' exception. That failure is returned as False with mem set to Nothing. ToneValue alone is
    ''' tested for null and becomes 0.0.
    ''' </summary>
    Private Function MemoryFromDataRow(dr As DataRow, ByRef mem As MemoryData, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            For Each fld As Object In dr.ItemArray
                ' CHECK FOR NULL VALUE
                If IsDBNull(fld) Then fld = ""
            Next fld

            ' OWNER
            mem.Owner = dr("Owner")

            ' GROUP
            mem.Group = dr("Group")

            ' NAME
            mem.Name = dr("Name")

            ' FREQ
            mem.Frequency = dr("Frequency")

            ' MODE
            mem.Mode = dr("Mode")

            ' STEP
            mem.TuneStep = dr("Step")

            ' OFFSET_DIRECTION
            mem.OffsetDirection = dr("OffsetDirection")

            ' REPEATER_OFFSET
            mem.RepeaterOffset = dr("RepeaterOffset")

            ' TONE_MODE
            mem.ToneMode = dr("ToneMode")

            ' TONE_VALUE
            If IsDBNull(dr("ToneValue")) Then
                mem.ToneValue = 0.0
            Else
                mem.ToneValue = dr("ToneValue")
            End If

            ' RX FILTER LOW HZ
            mem.RXFilterLow = dr("RXFilterLow")

            ' RX FILTER HIGH HZ
            mem.RXFilterHigh = dr("RXFilterHigh")

            ' SQUELCH
            mem.SquelchOn = dr("SquelchOn")

            ' SQUELCH LEVEL DBM
            mem.SquelchLevel = dr("SquelchLevel")

            ' RTTY MARK
            mem.RTTYMark = dr("RTTYMark")

            ' RTTY SHIFT
            mem.RTTYShift = dr("RTTYShift")

            ' DIGL OFFSET
            mem.DIGLOffset = dr("DIGLOffset")

            ' DIGU OFFSET
            mem.DIGUOffset = dr("DIGUOffset")

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            ' mem is passed ByRef, so the caller's variable is also set to Nothing on failure.
            mem = Nothing
            Return False
        End Try
    End Function

End Class

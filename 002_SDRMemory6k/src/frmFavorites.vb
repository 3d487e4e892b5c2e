Public Class frmFavorites
    '--------------------------------------------------------------------------------------------------------
    ' frmFavorites
    '
    ' This tiny wndow displays the SDRMemory6k favorites buttons.  
    '--------------------------------------------------------------------------------------------------------
    Dim IsStartUp As Boolean = True

    ''' <summary>
    ''' This runs each time the window is activated, so the buttons are rebuilt whenever focus
    ''' returns, including after the setup dialog closes.
    ''' </summary>
    Private Sub frmFavorites_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Dim errmsg As String = ""

        ' Format the memory select button array
        If FormatDisplay(errmsg) = False Then
            MsgText = "An error occurred while formatting the favorites button window!" & vbCrLf & vbCrLf & errmsg
            MsgCaption = "FAVORITES ERROR"

            CustMsgBox = New CustomMsgBox(MsgText, MsgCaption, vbExclamation, Nothing, 440, Me.Handle, Nothing)

            ' Closing raises FormClosing, which still saves the window position and settings.
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub frmFavorites_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FavoritesWindowPosition = Me.Location
        Dim errMsg As String = ""
        If SaveXMLdata(SettingsDataFile, dsSettings, errMsg) = False Then MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & errMsg, vbExclamation, "SETTINGS FILE ERROR!")
    End Sub

    Friend Sub frmFavorites_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' While this is True, the Move handler does not save settings, so restoring the position
        ' below does not write the settings file.
        IsStartUp = True

        ' Setup the window layout to match that defined in the designer
        btnTemplate.Size = btnTemplate0.Size
        ' FormatDisplay clears every control, including btnTemplate0, so its size, font and margin
        ' are copied here first.
        btnTemplate.Text = ""
        btnTemplate.Font = btnTemplate0.Font 
        btnTemplate.Margin = btnTemplate0.Margin 

        ' Initialize the form with the dynamically created favorites buttons
        Dim errmsg As String = ""
        FormatDisplay(errmsg)

        ' Restore the last window position
        Me.Location = FavoritesWindowPosition

        ' Set the Top most property
        Me.TopMost = FavoritesWindowAlwaysOnTop

        IsStartUp = False

    End Sub

    Private Sub frmFavorites_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        ' Every move after startup rewrites the whole settings file.
        If Not IsStartUp Then
            FavoritesWindowPosition = Me.Location
            Dim errmsg As String = ""
            If SaveXMLdata(SettingsDataFile, dsSettings, errmsg) = False Then MsgBox("Error saving settings data!" & vbCrLf & vbCrLf & errmsg, vbCritical, "SETTINGS FILE ERROR!")
        End If
    End Sub

    ''' <summary>
    ''' The button number is parsed from the control name, so it depends on FormatDisplay naming
    ''' each button "Btn" followed by its index.
    ''' </summary>
    Private Sub btnFavoritesMouseUp(sender As Object, e As MouseEventArgs)

        Dim FavoritesButtonNr As Integer

        ' Get the selected favorites button number
        FavoritesButtonNr = CInt(Replace(sender.name, "Btn", ""))

        ' Do what's appropriate for the mouse action
        Select Case e.Button
            Case MouseButtons.Left

                ' Get the selected memory data table row
                Dim MemFilter As String = "FavoritesButton=" & FavoritesButtonNr.ToString  
                Dim MemRows() As DataRow = dsMemories.Tables("Memories").Select(MemFilter)

                ' Select the memory on the active slice
                If MemRows.Length > 0 Then
                    ' If several memories share this button number, only the first match is used.
                    Dim NewMemRow As DataRow = MemRows(0)
                    Dim errmsg As String = ""
                    SelectMemory(NewMemRow, SSDR.ActiveSliceName, errmsg)
                End If

            Case MouseButtons.Right

                ' Launch the favorites button setup window
                dlgSetupFavorite.ButtonNumber = FavoritesButtonNr
                dlgSetupFavorite.ShowDialog()

                ' Abort means the dialog could not save the favorites data.
                Select Case dlgSetupFavorite.DialogResult
                    Case DialogResult.OK

                        ' Setup is complete, reformat the form
                        Dim errmsg As String = ""
                        FormatDisplay(errmsg)
                    Case DialogResult.Cancel
                        ' do nothing
                    Case DialogResult.Abort
                        MsgBox("Error saving favorites data!" & vbCrLf & vbCrLf & dlgSetupFavorite.ErrorMessage, MsgBoxStyle.Exclamation, "FAVORITES ERROR!")
                End Select

                dlgSetupFavorite.Close()

        End Select

    End Sub

    Friend Function FormatDisplay(Optional ByRef ErrMsg As String = "") As Boolean
        '------------------------------------------------------------------------------------------------------------------------
        '   Description:   Setup the favorites button window
        '
        '   Parameters:    ErrMsg      Error message, if unsuccessful, empty if successful
        '
        '   Returns:       True        Successful, False if not
        '------------------------------------------------------------------------------------------------------------------------

        Try
            ' Clear the form. The buttons of the last build are released; btnTemplate0 is only
            ' removed, since its size still places the new buttons.
            For Each OldButton As Control In Me.Controls.Cast(Of Control).Where(Function(c) c IsNot btnTemplate0).ToArray
                OldButton.Dispose()
            Next
            Me.Controls.Clear()

            ' Get the number of favorites button rows
            Dim NrButtonsRows As Integer = NumberOfFavoritesButtons \ FavoritesButtonsPerRow
            ' Rounds up to a whole row. For example, 10 buttons at 4 per row gives 2 + 1 = 3 rows.
            ' A zero per-row count throws here, and the function returns False with that message.
            If ((NumberOfFavoritesButtons Mod FavoritesButtonsPerRow) > 0) Then NrButtonsRows += 1

            ' create each favorites button
            Dim newButton(NumberOfFavoritesButtons - 1) As Button
            Dim MemRows() As DataRow
            Dim RowNr As Integer
            Dim ColumnNr As Integer
            Dim X As Integer
            Dim Y As Integer
            For BtnNr As Integer = 0 To NumberOfFavoritesButtons - 1

                ' Calculate the row - column placement
                RowNr = BtnNr \ FavoritesButtonsPerRow
                ColumnNr = BtnNr Mod FavoritesButtonsPerRow

                ' Positions come from btnTemplate0's size plus a 2-pixel offset. For example, with
                ' 72x22 buttons and 4 per row, button 5 is row 1, column 1, at (74, 24).
                X = (ColumnNr * btnTemplate0.Width) + 2 
                Y = (RowNr * btnTemplate0.Height) + 2

                ' Define the button
                newButton(BtnNr) = New System.Windows.Forms.Button With {
                     .Size = btnTemplate.Size,
                     .Margin = btnTemplate.Margin,
                     .Font = btnTemplate.Font,
                     .Location = New System.Drawing.Point(X, Y),
                     .Name = "Btn" & BtnNr.ToString()
                }

                ' Get any appilicable data
                MemRows = dsMemories.Tables("Memories").Select("FavoritesButton = " & BtnNr.ToString())

                ' A button with no assigned memory is left blank and dark gray but still handles
                ' clicks.
                If MemRows.Count = 0 Then
                    newButton(BtnNr).Text = ""
                    newButton(BtnNr).BackColor = Color.DarkGray 
                    newButton(BtnNr).ForeColor = Color.Black
                Else
                    ' As at selection, only the first memory row with this button number sets the
                    ' label and colors.
                    Dim LabelStr As String = NoNull(MemRows(0).Item("FavoritesLabel"), GetType(String), "")
                    Dim BackColor As String = NoNull(MemRows(0).Item("FavoritesBackColor"), GetType(String), "WhiteSmoke")
                    Dim TextColor As String = NoNull(MemRows(0).Item("FavoritesTextColor"), GetType(String), "Black")
                    newButton(BtnNr).Text = LabelStr
                    newButton(BtnNr).BackColor = Color.FromName(BackColor) 
                    newButton(BtnNr).ForeColor = Color.FromName(TextColor)
                End If

                ' Define the button event
                AddHandler newButton(BtnNr).MouseUp, AddressOf btnFavoritesMouseUp

            Next

            ' Adjust window size according to number of buttons
            Dim ErrMsg1 As String = ""
            ' The client size is taken from X and Y as they stand after this call.
            CalculateFavoritesWindowSize(NumberOfFavoritesButtons, FavoritesButtonsPerRow, X, Y, ErrMsg1)
            Me.ClientSize = New Size(X, Y)

            ' add the new button controls
            Me.Controls.AddRange(newButton)

            ' The title length follows the window width. A single column gets no title, up to 5
            ' columns a short one, and wider windows the full name.
            Select Case Math.Min(NumberOfFavoritesButtons, FavoritesButtonsPerRow)
                Case = 1
                    Me.Text = ""
                Case 2 To 5
                    Me.Text = "Favorites"
                Case Else
                    Me.Text = MyInfo.Name & " by N0CALL (v" & MyInfo.Version & ") -- Favorites"
            End Select

            ' Attempt to force window position
            Me.Location = FavoritesWindowPosition
            Me.TopMost = FavoritesWindowAlwaysOnTop

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

End Class

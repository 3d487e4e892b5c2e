Option Explicit On
Option Infer Off

Public Class dlgSetupFavorite

    Private MemNr() As Integer
    Private MaxGroupLength As Integer = 0

    Private Sub dlgSetupFavorite_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim rowsMemories() As DataRow
            Dim intTemp As Integer
            Dim i As Integer
            Dim strGroup() As String
            Dim dblFreq() As Double
            Dim strName() As String
            Dim rowsMemory() As DataRow
            Dim rowsIndex() As DataRow
            Dim strMemoryGroup As String
            Dim strMemoryName As String
            Dim dblMemoryFreq As Double

            ' An empty filter returns all rows, ordered by group and then by ascending frequency.
            rowsMemories = dsMemories.Tables("Memories").Select("", "Group, Frequency ASC")

            intTemp = rowsMemories.Length

            If intTemp = 0 Then
                Throw New ApplicationException("No memories stored.")
            End If

            ' The widest group name sets the padding width that FormatMemoryText uses, so all
            ' entries line up; for example, groups "HF" and "Marine" give a width of 6.
            MaxGroupLength = 0
            For i = 0 To intTemp - 1
                MaxGroupLength = System.Math.Max(MaxGroupLength, rowsMemories(i)("Group").Length)
            Next

            ReDim MemNr(intTemp)
            ReDim strGroup(intTemp - 1)
            ReDim dblFreq(intTemp - 1)
            ReDim strName(intTemp - 1)

            MemNr(0) = -1
            cboMemory.Items.Clear()
            cboMemory.Items.Add("<none>")

            For i = 0 To intTemp - 1
                MemNr(i + 1) = CInt(rowsMemories(i)("Index"))
                strGroup(i) = CStr(rowsMemories(i)("Group"))
                strName(i) = CStr(rowsMemories(i)("Name"))
                dblFreq(i) = CDbl(rowsMemories(i)("Frequency"))
                cboMemory.Items.Add(FormatMemoryText(MaxGroupLength, strGroup(i), strName(i), dblFreq(i)))
            Next

            ' Finds the rows this button is currently bound to; only the first match is used
            ' below.
            rowsMemory = dsMemories.Tables("Memories").Select("FavoritesButton = " & ButtonNumber)

            If rowsMemory.Count = 0 Then
                cboMemory.SelectedIndex = 0
                txtLabel.Text = ""
            Else
                ' A null Index falls back to NEW_MEMORY, which is treated the same as an unbound
                ' button.
                intTemp = CInt(NoNull(rowsMemory(0)("Index"), GetType(System.Int32), NEW_MEMORY))
                If intTemp = NEW_MEMORY Then
                    cboMemory.SelectedIndex = 0
                    txtLabel.Text = ""
                Else

                    rowsIndex = dsMemories.Tables("Memories").Select("Index=" & intTemp)

                    If rowsIndex.Length = 0 Then
                        cboMemory.SelectedIndex = 0
                        txtLabel.Text = ""
                        Throw New ApplicationException("Memory " & intTemp & " not found!")
                    End If

                    strMemoryGroup = CStr(NoNull(rowsIndex(0)("Group"), GetType(System.String), ""))
                    strMemoryName = CStr(NoNull(rowsIndex(0)("Name"), GetType(System.String), ""))
                    dblMemoryFreq = CDbl(NoNull(rowsIndex(0)("Frequency"), GetType(System.Double), 14100000.0))

                    ' The text is built with the same formatter and width as the list entries, so
                    ' it matches one of the strings added above.
                    cboMemory.Text = FormatMemoryText(MaxGroupLength, strMemoryGroup, strMemoryName, dblMemoryFreq)
                    txtLabel.Text = CStr(NoNull(rowsMemory(0)("FavoritesLabel"), GetType(System.String), ""))
                    ' The colors are stored as names and read back with Color.FromName, which
                    ' mirrors how Okay saves them with Color.Name.
                    txtLabel.BackColor = Color.FromName(CStr(NoNull(rowsMemory(0)("FavoritesBackColor"), GetType(System.String), "WhiteSmoke")))
                    txtLabel.ForeColor = Color.FromName(CStr(NoNull(rowsMemory(0)("FavoritesTextColor"), GetType(System.String), "Black")))
                End If
            End If


        Catch ex As Exception
            '************************************************************************************
            'Subroutine:  dlgSetupFavorite_Load
            'Purpose:		Initializes form
            '*************************************************************************************

            ErrorMessage = ex.Message
            ' Abort signals the caller that ErrorMessage holds the reason.
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ' Position 0 maps to MemNr -1, so a later Okay matches no row and leaves the button
        ' unbound.
        cboMemory.SelectedIndex = 0
        txtLabel.Text = ""
    End Sub

    Private Sub btnButtonColor_Click(sender As System.Object, e As System.EventArgs) Handles btnButtonColor.Click

        ' The picker is shown modally and disposed afterwards, because a form shown with
        ' ShowDialog is not disposed when it closes.
        Dim ColorPicker As New ColorPicker
        ColorPicker.ShowDialog()
        If ColorPicker.DialogResult = Windows.Forms.DialogResult.OK Then
            txtLabel.BackColor = ColorPicker.SelectedColor
        End If
        ColorPicker.Dispose()

    End Sub

    Private Sub btnOkay_Click(sender As System.Object, e As EventArgs) Handles btnOkay.Click
        Try
            Dim ErrMsg As String = ""
            Dim dr() As DataRow
            Dim i As Integer

            ' Every row holding this button is unbound first, so that at most one row keeps it
            ' after the save.
            dr = dsMemories.Tables("Memories").Select("FavoritesButton = " & ButtonNumber.ToString)

            If dr.Length > 0 Then
                For i = 0 To dr.Length - 1
                    ' NEW_MEMORY marks the row as unbound, and the label and colors go back to the
                    ' same defaults the load uses.
                    dr(i)("FavoritesButton") = NEW_MEMORY
                    dr(i)("FavoritesLabel") = ""
                    dr(i)("FavoritesBackColor") = ParseColorName(Color.WhiteSmoke)
                    dr(i)("FavoritesTextColor") = ParseColorName(Color.Black)
                Next
                dsMemories.AcceptChanges()
            End If

            dr = dsMemories.Tables("Memories").Select("Index = " & MemNr(cboMemory.SelectedIndex))
            If dr.Length > 0 Then
                dr(0)("FavoritesButton") = ButtonNumber
                dr(0)("FavoritesLabel") = txtLabel.Text
                dr(0)("FavoritesBackColor") = txtLabel.BackColor.Name
                dr(0)("FavoritesTextColor") = txtLabel.ForeColor.Name
            End If
            dsMemories.AcceptChanges()

            ' On failure, the text returned in ErrMsg becomes the exception message and the dialog
            ' closes with Abort.
            If Not SaveXMLdata(MemoriesDataFile, dsMemories, ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            '************************************************************************************
            'Subroutine:  btnOkay_Click
            'Purpose:		Process data and exit
            '
            'Input:		sender		object that sent the data					
            '			e			any event arguments for this click								
            '*************************************************************************************
            ErrorMessage = ex.Message
            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        End Try

    End Sub

    Private Sub btnTextColor_Click(sender As System.Object, e As System.EventArgs) Handles btnTextColor.Click
        Dim ColorPicker As New ColorPicker
        ColorPicker.ShowDialog()
        If ColorPicker.DialogResult = Windows.Forms.DialogResult.OK Then
            txtLabel.ForeColor = ColorPicker.SelectedColor
        End If
        ColorPicker.Dispose()

    End Sub

    Private Sub cboMemory_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMemory.SelectedIndexChanged
        MemoryNumber = cboMemory.SelectedIndex
    End Sub

    Private Sub txtLabel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLabel.TextChanged
        ButtonLabel = txtLabel.Text
    End Sub

    Friend Property ButtonNumber() As Integer

    ''' <summary>
    ''' The caller can read this, but only this class can set it.
    ''' </summary>
    Friend Property ErrorMessage() As String
        Get
            Return propErrorMessage
        End Get
        Private Set(ByVal value As String)
            propErrorMessage = value
        End Set
    End Property
    Private propErrorMessage As String = ""
    Friend Property MemoryNumber As Integer
    Friend Property ButtonLabel As String

    Private Function FormatMemoryText(ByVal MaxLength As Integer, ByVal strGroup As String, ByVal strName As String,
                                  ByVal dblFreq As Double) As String
        '************************************************************************************
        'Subroutine:  FormatMemoryText
        'Purpose:		Reformats all Memory settings into single string
        '
        'Input:		MaxLength	maximum width of Group
        '			strGroup    name of Group
        '			strName		name of Memory
        '			dblFreq		frequency in megahertz
        '*************************************************************************************
        Dim strFreq As String

        ' The group is padded with spaces and then cut to MaxLength; for example, with a width of
        ' 6, "HF" becomes "HF    " and longer names are truncated.
        strGroup = Strings.Left(strGroup & Space(MaxLength), MaxLength)

        ' The leading spaces in the format strings right-align the whole megahertz part: 7.074
        ' gives "  7.074000 MHz" and 14.074 gives " 14.074000 MHz".
        Select Case dblFreq
            Case Is < 10
                strFreq = Format(dblFreq, "  0.000000") & " MHz"
            Case 10 To 99.999999
                strFreq = Format(dblFreq, " 00.000000") & " MHz"
            Case Else
                strFreq = Format(dblFreq, "000.000000") & " MHz"
        End Select

        ' For example, "HF    ", 14.074 and "FT8" give "HF     --  14.074000 MHz -- FT8".
        Return strGroup & " -- " & strFreq & " -- " & strName

    End Function

End Class

''' <summary>
''' The About window, which also asks for a donation. Like CustomMsgBox it shows itself from the
''' constructor. With DonationReminder it is titled and worded as a donation reminder. With
''' AutoClose it does not wait: it is shown without blocking the caller and closes itself after
''' AUTO_CLOSE_SECONDS; otherwise it waits for OK.
''' </summary>
Public Class AboutDonate
    Inherits Form

    Const AUTO_CLOSE_SECONDS = 5
    Const LOGO_SIZE = 96
    Const MY_MARGIN = 12
    Const TEXT_WIDTH = 320

    Private MyWebsite As String
    Private NextTop As Integer = MY_MARGIN
    Private TextLeft As Integer = MY_MARGIN + LOGO_SIZE + MY_MARGIN

    Private WithEvents lnkWebsite As New LinkLabel
    Private WithEvents lnkDonate As New LinkLabel
    Private WithEvents btnOkay As New Button
    Private WithEvents tmrClose As New Timer

    Public Sub New(ByVal ProgramName As String,
                   ByVal Trademark As String,
                   ByVal Logo As Image,
                   ByVal Version As String,
                   ByVal ReleaseDate As String,
                   ByVal Copyright As String,
                   ByVal Company As String,
                   ByVal Author As String,
                   ByVal Website As String,
                   ByVal DonationReminder As Boolean,
                   ByVal AutoClose As Boolean)

        MyWebsite = Website

        Me.Font = New Font("Arial", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.BackColor = Color.White

        If DonationReminder Then
            Me.Text = ProgramName & " -- Donation Reminder"
        Else
            Me.Text = "About " & ProgramName
        End If

        ' Logo on the left, the text lines to its right
        Dim picLogo As New PictureBox
        picLogo.Image = Logo
        picLogo.Location = New Point(MY_MARGIN, MY_MARGIN)
        picLogo.Size = New Size(LOGO_SIZE, LOGO_SIZE)
        picLogo.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(picLogo)

        AddLine(ProgramName, New Font("Arial", 14.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte)))
        AddLine(Trademark, Me.Font)
        AddLine(Version, Me.Font)
        AddLine("Released: " & ReleaseDate, Me.Font)
        AddLine(Copyright, Me.Font)
        AddLine(Company, Me.Font)
        AddLine("Author: " & Author, Me.Font)

        lnkWebsite.AutoSize = True
        lnkWebsite.Text = Website
        lnkWebsite.Location = New Point(TextLeft, NextTop)
        Me.Controls.Add(lnkWebsite)
        NextTop += lnkWebsite.PreferredHeight + 4

        NextTop += MY_MARGIN
        If DonationReminder Then
            AddLine("If you find " & ProgramName & " useful, please consider a donation.", Me.Font)
        Else
            AddLine("Donations help keep " & ProgramName & " going.", Me.Font)
        End If

        lnkDonate.AutoSize = True
        lnkDonate.Font = New Font("Arial", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lnkDonate.Text = "Donate"
        lnkDonate.Location = New Point(TextLeft, NextTop)
        Me.Controls.Add(lnkDonate)
        NextTop += lnkDonate.PreferredHeight + MY_MARGIN

        NextTop = Math.Max(NextTop, MY_MARGIN + LOGO_SIZE + MY_MARGIN)

        btnOkay.Text = "OK"
        btnOkay.Size = New Size(80, 28)
        btnOkay.Location = New Point(TextLeft + TEXT_WIDTH - btnOkay.Width, NextTop)
        btnOkay.DialogResult = DialogResult.OK
        Me.Controls.Add(btnOkay)
        Me.AcceptButton = btnOkay
        ' OK, not the first link, has the focus, so Enter closes the window
        Me.ActiveControl = btnOkay

        Me.ClientSize = New Size(TextLeft + TEXT_WIDTH + MY_MARGIN, btnOkay.Bottom + MY_MARGIN)

        If AutoClose Then
            ' Shown on top without waiting, so the program carries on starting behind it
            Me.TopMost = True
            tmrClose.Interval = AUTO_CLOSE_SECONDS * 1000
            tmrClose.Enabled = True
            Me.Show()
            Me.Refresh()
        Else
            Me.ShowDialog()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Adds one text line below the previous one, to the right of the logo.
    ''' </summary>
    Private Sub AddLine(ByVal LineText As String, ByVal LineFont As Font)

        Dim lbl As New Label
        lbl.Font = LineFont
        lbl.Text = LineText
        ' A long line wraps within TEXT_WIDTH and the label takes the height it needs
        lbl.Size = New Size(TEXT_WIDTH, lbl.GetPreferredSize(New Size(TEXT_WIDTH, 0)).Height)
        lbl.Location = New Point(TextLeft, NextTop)
        Me.Controls.Add(lbl)
        NextTop += lbl.Height + 4

    End Sub

    Private Sub OpenWebsite()

        Try
            OpenWithDesktop(MyWebsite)
        Catch ex As Exception
            Dim Msg As New CustomMsgBox("Unable to open '" & MyWebsite & "'." & vbNewLine & vbNewLine & ex.Message,
                                        "Web Site", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub lnkWebsite_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        OpenWebsite()
    End Sub

    Private Sub lnkDonate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDonate.LinkClicked
        OpenWebsite()
    End Sub

    Private Sub btnOkay_Click(sender As Object, e As EventArgs) Handles btnOkay.Click
        ' Needed when shown without ShowDialog, where DialogResult alone does not close the form
        Me.Close()
    End Sub

    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        ' While another window's modal dialog is open this window is disabled, and Mono then
        ' ignores Close. The timer keeps running, so it closes at a tick after the dialog.
        If Not Me.Enabled Then Exit Sub
        tmrClose.Enabled = False
        Me.Close()
    End Sub

    Private Sub AboutDonate_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A window closed with OK must not be closed again by the timer
        tmrClose.Dispose()
    End Sub

End Class

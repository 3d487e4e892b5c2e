''' <summary>
''' The start-up splash window. It shows itself from the constructor without blocking the caller,
''' and closes when the caller calls Close or after Seconds (0 or less: only by Close). The timer
''' only runs while window messages are handled.
''' </summary>
Public Class SplashScreen
    Inherits Form

    Private WithEvents tmrClose As New Timer

    Public Sub New(ByVal ProgramName As String,
                   ByVal Version As String,
                   ByVal Description As String,
                   ByVal Copyright As String,
                   ByVal Seconds As Integer,
                   ByVal AlwaysOnTop As Boolean,
                   ByVal ShowInTaskbar As Boolean)

        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Text = ""
        Me.BackColor = Color.Navy
        Me.ForeColor = Color.White
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 200)
        Me.TopMost = AlwaysOnTop
        Me.ShowInTaskbar = ShowInTaskbar

        AddLabel(ProgramName, 24.0!, FontStyle.Bold, 20, 50)
        AddLabel(Version, 12.0!, FontStyle.Regular, 75, 25)
        AddLabel(Description, 10.0!, FontStyle.Regular, 105, 50)
        AddLabel(Copyright, 8.25!, FontStyle.Regular, 165, 20)

        If Seconds > 0 Then
            tmrClose.Interval = Seconds * 1000
            tmrClose.Enabled = True
        End If

        ' Painted now, since the caller keeps the message loop busy while it loads its data
        Me.Show()
        Me.Refresh()
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Adds one centred line of text across the window.
    ''' </summary>
    Private Sub AddLabel(ByVal LineText As String, ByVal FontSize As Single, ByVal Style As FontStyle, ByVal Top As Integer, ByVal Height As Integer)
        Dim lbl As New Label
        lbl.Font = New Font("Arial", FontSize, Style, GraphicsUnit.Point, CType(0, Byte))
        lbl.Text = LineText
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.SetBounds(10, Top, 400, Height)
        Me.Controls.Add(lbl)
    End Sub

    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        ' While another window's modal dialog is open this window is disabled, and Mono then
        ' ignores Close. The timer keeps running, so it closes at a tick after the dialog.
        If Not Me.Enabled Then Exit Sub
        tmrClose.Enabled = False
        Me.Close()
    End Sub

    Private Sub SplashScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        tmrClose.Dispose()
    End Sub

End Class

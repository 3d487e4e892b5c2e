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

        Dim lblName As New Label
        lblName.Font = New Font("Arial", 24.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lblName.Text = ProgramName
        lblName.TextAlign = ContentAlignment.MiddleCenter
        lblName.SetBounds(10, 20, 400, 50)

        Dim lblVersion As New Label
        lblVersion.Font = New Font("Arial", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblVersion.Text = Version
        lblVersion.TextAlign = ContentAlignment.MiddleCenter
        lblVersion.SetBounds(10, 75, 400, 25)

        Dim lblDescription As New Label
        lblDescription.Font = New Font("Arial", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblDescription.Text = Description
        lblDescription.TextAlign = ContentAlignment.MiddleCenter
        lblDescription.SetBounds(10, 105, 400, 50)

        Dim lblCopyright As New Label
        lblCopyright.Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblCopyright.Text = Copyright
        lblCopyright.TextAlign = ContentAlignment.MiddleCenter
        lblCopyright.SetBounds(10, 165, 400, 20)

        Me.Controls.AddRange({lblName, lblVersion, lblDescription, lblCopyright})

        If Seconds > 0 Then
            tmrClose.Interval = Seconds * 1000
            tmrClose.Enabled = True
        End If

        ' Painted now, since the caller keeps the message loop busy while it loads its data
        Me.Show()
        Me.Refresh()
        Application.DoEvents()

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

''' <summary>
''' A dialog listing the named colours with a swatch each. The caller shows it with ShowDialog
''' and, when DialogResult is OK, reads SelectedColor. Only named colours are offered, because the
''' choice is saved by its Name and read back with Color.FromName. System colours are left out,
''' and so is Transparent, which a TextBox cannot take as its BackColor.
''' </summary>
Public Class ColorPicker
    Inherits Form

    Const SWATCH_WIDTH = 40

    Private WithEvents lstColors As New ListBox
    Private WithEvents btnOkay As New Button
    Private WithEvents btnCancel As New Button

    Public Property SelectedColor As Color = Color.Empty

    Public Sub New()

        Me.Text = "Select a Color"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 400)

        lstColors.SetBounds(10, 10, 240, 340)
        lstColors.DrawMode = DrawMode.OwnerDrawFixed
        lstColors.ItemHeight = 20
        lstColors.IntegralHeight = False

        Dim c As Color
        For Each k As KnownColor In [Enum].GetValues(GetType(KnownColor))
            c = Color.FromKnownColor(k)
            If Not c.IsSystemColor And c.A = 255 Then lstColors.Items.Add(c.Name)
        Next
        lstColors.SelectedIndex = 0

        btnOkay.Text = "OK"
        btnOkay.SetBounds(90, 362, 75, 28)
        btnOkay.DialogResult = DialogResult.OK

        btnCancel.Text = "Cancel"
        btnCancel.SetBounds(175, 362, 75, 28)
        btnCancel.DialogResult = DialogResult.Cancel

        Me.Controls.AddRange({lstColors, btnOkay, btnCancel})
        Me.AcceptButton = btnOkay
        Me.CancelButton = btnCancel

    End Sub

    Private Sub lstColors_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lstColors.DrawItem

        If e.Index < 0 Then Exit Sub

        Dim ColorName As String = lstColors.Items(e.Index).ToString
        Dim Swatch As New Rectangle(e.Bounds.Left + 2, e.Bounds.Top + 2, SWATCH_WIDTH, e.Bounds.Height - 4)

        e.DrawBackground()

        Using br As New SolidBrush(Color.FromName(ColorName))
            e.Graphics.FillRectangle(br, Swatch)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, Swatch)

        Using br As New SolidBrush(e.ForeColor)
            e.Graphics.DrawString(ColorName, e.Font, br, Swatch.Right + 6, e.Bounds.Top + 2)
        End Using

        e.DrawFocusRectangle()

    End Sub

    Private Sub btnOkay_Click(sender As Object, e As EventArgs) Handles btnOkay.Click
        SelectedColor = Color.FromName(lstColors.SelectedItem.ToString)
    End Sub

End Class

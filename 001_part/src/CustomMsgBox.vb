' Shows a modal message box whose buttons, icon and colors come from a MsgBoxStyle value, and
' reports the clicked button through Result. Each constructor stores its arguments in the My*
' fields and then builds the controls in a fixed order. The message label comes first because its
' height sets the form height, then the caption panel with its optional image and caption label,
' then the button panel. Last comes the form itself, which is sized, given a default button and
' centered over the given window or the screen. The constructor then shows the dialog and blocks
' until btn_Click maps the clicked button's text to a MsgBoxResult and closes it.
Imports Microsoft.VisualBasic.MsgBoxResult
Imports System.Runtime.InteropServices


Partial Public Class CustomMsgBox

    ''' <summary>
    ''' The three masks split a MsgBoxStyle into its bit groups: the low four bits pick the button
    ''' set, the next four the icon, and the next four the default button. For example, vbYesNo Or
    ''' vbQuestion Or vbDefaultButton2 is 4 + 32 + 256 = 292, and 292 And 15 = 4, 292 And 240 = 32,
    ''' 292 And 3840 = 256.
    ''' </summary>
    Const BUTTONS_MASK = 15
    Const IMAGE_MASK = 240
    Const DEFAULT_MASK = 3840

    ''' <summary>
    ''' Layout values are in pixels. A button at BUTTON_TOP 8 with height 30 ends at 38 inside the
    ''' 46-pixel button panel. CAPTION_PANEL_HEIGHT also sets the message label's top at 76 +
    ''' MY_MARGIN = 84.
    ''' </summary>
    Const BUTTON_WIDTH = 70
    Const BUTTON_HEIGHT = 30
    Const BUTTON_SPACING = 10
    Const BUTTON_TOP = 8
    Const CAPTION_PANEL_HEIGHT = 76
    Const MY_PADDING = 16
    Const MY_MARGIN = 8

    Private HostPtr As IntPtr ' parent form
    Private MyBackColor As Color
    Private MyCaption As String
    Private MyTextColor As Color
    Private MyImage As Image
    Private MyMsg As String
    Private MyMsgSize As String
    Private MyStyle As MsgBoxStyle
    ''' <summary>
    ''' MyWidth is the client width that every layout method measures against; MyHeight is derived
    ''' in Create_frmMsgBox from the message label's bottom.
    ''' </summary>
    Private MyWidth As Integer
    Private MyHeight As Integer

    '-----------------------------------------   Create strucs and Dll func------
    ' Window sizing functions   source(stackoverflow)
    <StructLayout(LayoutKind.Sequential)>
    Private Structure RECT
        ''' <summary>
        ''' GetWindowRect fills these in screen coordinates, so width and height are Right - Left
        ''' and Bottom - Top.
        ''' </summary>
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' A nonzero return is taken as success; on zero, Create_frmMsgBox falls back to the screen
    ''' bounds.
    ''' </summary>
    Private Declare Function GetWindowRect Lib "user32.dll" (
        ByVal hwnd As IntPtr,
        ByRef lpRect As RECT) As IntPtr

    ' ------------------------------------- Create msgbox components ------------
    ' Custom form
    Dim WithEvents frmMsgBox As New System.Windows.Forms.Form

    ' Custom buttons
    Private WithEvents btn1, btn2, btn3 As New System.Windows.Forms.Button

    ' Custom image
    Dim WithEvents imgCaption As New System.Windows.Forms.PictureBox

    ' Custom label for caption
    Dim WithEvents lblCaption As New System.Windows.Forms.Label

    ' Custom label for msg
    Dim WithEvents lblMsg As New System.Windows.Forms.Label

    ' Custom panels
    Private WithEvents pnlButtons As New Panel
    Private WithEvents pnlCaption As New Panel

    ' --------------------------------- set image and font sizes -------------
    Private ReadOnly Property ImageSize As Size =
        New Size(60, 60)

    ''' <summary>
    ''' Used for the message label and replaced when a constructor receives a MsgFont, which must
    ''' happen before Create_lblMsg reads it.
    ''' </summary>
    Private Property MessageFont As Font =
        New Font("Arial", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0,
                Byte))

    Private propResult As MsgBoxResult

    ''' <summary>
    ''' Only btn_Click assigns Result, so it holds propResult's initial value unless a recognised
    ''' button text was clicked.
    ''' </summary>
    Public Property Result As MsgBoxResult
        Get
            Return propResult
        End Get
        Private Set(value As MsgBoxResult)
            propResult = value
        End Set
    End Property


    ' --------------------------- Main subs functs and overloads -------------
    Public Sub New(CaptionForeColor As Color,
                    CaptionBackColor As Color,
                    Optional ByVal Msg As String = "",
                    Optional ByVal Caption As String = "",
                    Optional ByVal Style As MsgBoxStyle = vbOKOnly,
                    Optional ByVal Image As Image = Nothing,
                    Optional ByVal Width As Integer = 440,
                    Optional ByVal hWnd As IntPtr = Nothing,
                    Optional ByVal MsgFont As Font = Nothing)

        ' Uses the caller's caption colors as given, whereas the other constructor derives them
        ' from the icon bits.
        MyBackColor = CaptionBackColor
        MyTextColor = CaptionForeColor
        MyMsg = Msg
        MyCaption = Caption
        MyStyle = Style
        MyImage = Image
        MyWidth = Width

        If IsNothing(MsgFont) = False Then MessageFont = MsgFont

        ' Order matters: Create_frmMsgBox reads lblMsg.Bottom and pnlButtons.Height to size the
        ' form, so both must already be built.
        Create_lblMsg()
        Create_pnlCaption()
        Create_pnlButtons()
        Create_frmMsgBox(hWnd)

        ' The dialog runs modally inside the constructor, so Result is already final when New
        ' returns. Dispose releases the dialog form and this one, but Result is a plain field and
        ' stays readable afterwards.
        Call frmMsgBox.ShowDialog()
        Call frmMsgBox.Dispose()
        Call MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Derives the caption colors from the icon bits of Style, which defaults to vbCritical, giving
    ''' yellow text on red. A style with no icon bits leaves MyTextColor and MyBackColor at their
    ''' default Color value.
    ''' </summary>
    Public Sub New(Optional ByVal Msg As String = "",
                    Optional ByVal Caption As String = "",
                    Optional ByVal Style As MsgBoxStyle = vbCritical,
                    Optional ByVal Image As Image = Nothing,
                    Optional ByVal Width As Integer = 440,
                    Optional ByVal hWnd As IntPtr = Nothing,
                    Optional ByVal MsgFont As Font = Nothing)

        MyMsg = Msg
        MyCaption = Caption
        MyStyle = Style
        MyImage = Image
        MyWidth = Width

        If IsNothing(MsgFont) = False Then MessageFont = MsgFont

        ' set the caption text color
        Select Case (MyStyle And IMAGE_MASK)
            ' Each text color is picked for contrast with the background chosen in the next Select
            ' Case.
            Case vbCritical : MyTextColor = Color.Yellow
            Case vbExclamation : MyTextColor = Color.Black
            Case vbInformation : MyTextColor = Color.White
            Case vbQuestion : MyTextColor = Color.White
        End Select

        ' set the caption background color
        Select Case (MyStyle And IMAGE_MASK)
            Case vbCritical : MyBackColor = Color.Red
            Case vbExclamation : MyBackColor = Color.Yellow
            Case vbInformation : MyBackColor = Color.Green
            Case vbQuestion : MyBackColor = Color.Blue
        End Select

        Create_lblMsg()
        Create_pnlCaption()
        Create_pnlButtons()
        Create_frmMsgBox(hWnd)

        Call frmMsgBox.ShowDialog()
        Call frmMsgBox.Dispose()
        Call MyBase.Dispose()

    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn1.Click, btn2.Click, btn3.Click
        ' Matches the trimmed text of the clicked button, so these strings must stay identical to
        ' the texts passed to CreateButton in Create_pnlButtons; the button shown as "Okay" maps
        ' to Ok. Text with no matching case leaves Result unchanged, but the form still closes.
        Select Case Trim(sender.text)
            Case "Abort" : Result = Abort
            Case "Cancel" : Result = Cancel
            Case "Ignore" : Result = Ignore
            Case "No" : Result = No
            Case "Okay" : Result = Ok
            Case "Retry" : Result = Retry
            Case "Yes" : Result = Yes
        End Select
        ' Closing ends ShowDialog in the constructor, which then disposes the form.
        Call frmMsgBox.Close()

    End Sub

    ''' <summary>
    ''' Builds one 70 x 30 button at a point from ButtonPosition; callers overwrite TabIndex and
    ''' TabStop afterwards.
    ''' </summary>
    Private Function CreateButton(strName As String,
                                    strText As String,
                                    ptLoc As Point,
                                    Index As Integer) As Button
        Dim btn As New Button

        btn.BackColor =
            System.Drawing.SystemColors.ButtonFace
        btn.Font = New System.Drawing.Font("Arial", 12.0!,
        System.Drawing.FontStyle.Regular,
        System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn.Location = ptLoc
        btn.UseVisualStyleBackColor = True
        btn.Visible = True
        btn.Name = strName
        btn.Text = strText
        btn.Size = New Size(BUTTON_WIDTH, BUTTON_HEIGHT)
        btn.TabIndex = 0
        Return btn
    End Function

    Private Sub Create_frmMsgBox(hWnd As IntPtr)
        frmMsgBox.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        frmMsgBox.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        frmMsgBox.TopMost = True
        frmMsgBox.BackColor = MyBackColor

        frmMsgBox.FormBorderStyle =
            FormBorderStyle.FixedToolWindow
        ' Turning off the control box removes the title-bar close button, so closing is left to
        ' the dialog's own buttons.
        frmMsgBox.ControlBox = False
        frmMsgBox.MaximizeBox = False
        frmMsgBox.MinimizeBox = False

        ' pnlCaption docks to the top and pnlButtons to the bottom, while lblMsg is placed
        ' absolutely at y = 84, just below the 76-pixel caption panel.
        frmMsgBox.Controls.AddRange(New System.Windows.Forms.Control() _
            {pnlCaption, lblMsg, pnlButtons})

        ' Client height is the message label's bottom plus the 46-pixel button panel. Example: a
        ' measured text height of 22 makes lblMsg 22 + 32 = 54 tall, its bottom 84 + 54 = 138, and
        ' the client height 138 + 46 = 184.
        MyHeight = lblMsg.Bottom + pnlButtons.Height
        frmMsgBox.ClientSize = New System.Drawing.Size(MyWidth, MyHeight)

        ' DefaultButton2 and DefaultButton3 only fit button sets with at least that many buttons.
        Select Case (MyStyle And DEFAULT_MASK)
            ' A style with no default-button bits gives 0, which equals vbDefaultButton1, so btn1
            ' becomes the Enter-key button.
            Case vbDefaultButton1
                frmMsgBox.AcceptButton = btn1
                btn1.Select()
            Case vbDefaultButton2
                frmMsgBox.AcceptButton = btn2
                btn2.Select()
            Case vbDefaultButton3
                frmMsgBox.AcceptButton = btn3
                btn3.Select()
        End Select

        ' get the main windows size (source stackoverflow)
        Dim w As RECT
        Dim B As Rectangle

        ' A zero handle means there is no parent window, so the form centers on the primary
        ' screen.
        If hWnd.ToInt32 = 0 Then
            B = My.Computer.Screen.Bounds
        Else
            If GetWindowRect(hWnd, w) Then
                B = New Rectangle(w.Left, w.Top, w.Right - w.Left, w.Bottom - w.Top)
            Else
                B = My.Computer.Screen.Bounds
            End If
        End If

        ' Centers the whole form, using its outer Width and Height including the border, on B.
        ' Example: B = (0, 0, 1920, 1080) and a 460 x 240 form give the center (960, 540) and the
        ' location (730, 420).
        Dim x As Integer = B.Left + B.Width \ 2
        Dim y As Integer = B.Top + B.Height \ 2
        Dim dx As Integer = x - frmMsgBox.Width \ 2
        Dim dy As Integer = y - frmMsgBox.Height \ 2

        ' Manual start position is required, otherwise ShowDialog would ignore the Location set on
        ' the next line.
        frmMsgBox.StartPosition = FormStartPosition.Manual
        frmMsgBox.Location = New Point(dx, dy)

    End Sub

    ''' <summary>
    ''' Fills the caption picture box from MyImage or, when none was passed, from the resource
    ''' matching the icon bits.
    ''' </summary>
    Private Sub Create_imgCaption()
        imgCaption.BackColor = Color.White
        imgCaption.Location = New Point(MY_MARGIN, MY_MARGIN)
        imgCaption.Name = "imgCaption"
        imgCaption.Size = ImageSize
        imgCaption.SizeMode = PictureBoxSizeMode.StretchImage
        imgCaption.TabStop = False

        ' decide which image to load (if passed from caller)
        If (IsNothing(MyImage)) Then
            ' otherwise, check msgboxstyles image
            Select Case (MyStyle And IMAGE_MASK)
                Case vbCritical : imgCaption.Image = My.Resources.imgStop
                Case vbExclamation : imgCaption.Image = My.Resources.imgExclamation
                Case vbInformation : imgCaption.Image = My.Resources.imgInformation
                Case vbQuestion : imgCaption.Image = My.Resources.imgQuestion
                ' When neither source yields an image, the picture box field is set to Nothing
                ' below, and Create_lblCaption checks that to move the caption to the panel's left
                ' edge.
                Case Else : imgCaption.Image = Nothing
            End Select
        Else
            ' set from parameter
            imgCaption.Image = MyImage
        End If

        ' set nothing if no image found
        If IsNothing(imgCaption.Image) Then imgCaption = Nothing

    End Sub

    ''' <summary>
    ''' Sizes the message label to fit its wrapped text at a fixed width. Padding is assigned only
    ''' after measuring, so the measuring width is reduced by 2 * MY_PADDING and the measured height
    ''' is increased by the same 32 pixels. With MyWidth 440 the label is 424 wide and the text is
    ''' measured at 392.
    ''' </summary>
    Private Sub Create_lblMsg()
        Dim szPreferred As Size

        lblMsg.AutoSize = False
        ' The 500 in MaximumSize limits how tall the label, and therefore the form, can grow for
        ' long messages.
        lblMsg.MaximumSize = New Point(MyWidth - MY_PADDING, 500)
        lblMsg.Font = MessageFont
        lblMsg.Text = MyMsg
        lblMsg.Width = MyWidth - MY_PADDING

        ' calculate minimum height needed based on width
        szPreferred = New Size(lblMsg.Width - 2 * MY_PADDING, Integer.MaxValue)
        szPreferred = lblMsg.GetPreferredSize(szPreferred)
        lblMsg.Width = MyWidth - MY_PADDING
        lblMsg.Height = szPreferred.Height + MY_PADDING * 2

        lblMsg.BackColor = Color.White
        ' A left margin of 8 and a width of MyWidth - 16 leave an equal 8-pixel margin on the
        ' right.
        lblMsg.Location = New System.Drawing.Point(MY_MARGIN,
            CAPTION_PANEL_HEIGHT + MY_MARGIN)
        lblMsg.Name = "lblMsg"
        lblMsg.Padding = New Padding(MY_PADDING)
        lblMsg.TabStop = False
        lblMsg.TextAlign = ContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Places the caption beside the image when one exists. Then left is 60 + 16 = 76, so with
    ''' MyWidth 440 the width is 440 - 76 - 8 = 356; without an image, left is 8 and the width is
    ''' 424.
    ''' </summary>
    Private Sub Create_lblCaption()
        lblCaption.AutoSize = False
        lblCaption.ForeColor = MyTextColor
        lblCaption.BackColor = MyBackColor
        lblCaption.Font = New Font("Arial", 16.0!, FontStyle.Bold, GraphicsUnit.Point,
            CType(0, Byte))

        ' Define label location.  If imgCaption is nothing, put the label at
        ' top left corner of the panel.  Otherwise, put it to the right of image
        If (IsNothing(imgCaption)) Then
            lblCaption.Location = New Point(MY_MARGIN, MY_MARGIN)
        Else
            lblCaption.Location = New Point(ImageSize.Width + MY_PADDING, MY_MARGIN)
        End If

        lblCaption.Name = "lblCaption"
        lblCaption.Padding = New Padding(0)
        lblCaption.Width = MyWidth - lblCaption.Left - MY_MARGIN
        ' The label height matches the image height, so the vertically centered text lines up with
        ' the picture.
        lblCaption.Height = ImageSize.Height
        lblCaption.TabStop = False
        lblCaption.Text = MyCaption
        lblCaption.TextAlign = ContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Builds the buttons selected by the button bits of MyStyle; button-bit values other than the
    ''' six handled sets add no buttons.
    ''' </summary>
    Private Sub Create_pnlButtons()
        pnlButtons.BackColor = MyBackColor
        pnlButtons.Dock = DockStyle.Bottom
        pnlButtons.Name = "pnlButtons"
        pnlButtons.Height = 46
        pnlButtons.TabStop = False

        ' Create buttons based on what was passed in
        Select Case (MyStyle And BUTTONS_MASK)
            Case vbOKOnly
                ' Assigning a new button to a WithEvents field moves the Handles wiring to it, so
                ' the replacement buttons still raise btn_Click.
                btn1 = CreateButton("btnOkay", "Okay", ButtonPosition(1, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                pnlButtons.Controls.Add(btn1)
            Case vbOKCancel
                btn1 = CreateButton("btnOkay", "Okay", ButtonPosition(2, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                btn2 = CreateButton("btnCancel", "Cancel", ButtonPosition(2, 2), 1)
                btn2.TabIndex = 1
                btn2.TabStop = True
                pnlButtons.Controls.AddRange({btn1, btn2})
            Case vbAbortRetryIgnore
                btn1 = CreateButton("btnAbort", "Abort", ButtonPosition(3, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                btn2 = CreateButton("btnRetry", "Retry", ButtonPosition(3, 2), 1)
                btn2.TabIndex = 1
                btn2.TabStop = True
                btn3 = CreateButton("btnIgnore", "Ignore", ButtonPosition(3, 3), 2)
                btn3.TabIndex = 2
                btn3.TabStop = True
                pnlButtons.Controls.AddRange({btn1, btn2, btn3})
            Case vbYesNoCancel
                btn1 = CreateButton("btnYes", "Yes", ButtonPosition(3, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                btn2 = CreateButton("btnNo", "No", ButtonPosition(3, 2), 1)
                btn2.TabIndex = 1
                btn2.TabStop = True
                btn3 = CreateButton("btnCancel", "Cancel", ButtonPosition(3, 3), 2)
                btn3.TabIndex = 2
                btn3.TabStop = True
                pnlButtons.Controls.AddRange({btn1, btn2, btn3})
            Case vbYesNo
                btn1 = CreateButton("btnYes", "Yes", ButtonPosition(2, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                btn2 = CreateButton("btnNo", "No", ButtonPosition(2, 2), 1)
                btn2.TabIndex = 1
                btn2.TabStop = True
                pnlButtons.Controls.AddRange({btn1, btn2})
            Case vbRetryCancel
                btn1 = CreateButton("btnRetry", "Retry", ButtonPosition(2, 1), 0)
                btn1.TabIndex = 0
                btn1.TabStop = True
                btn2 = CreateButton("btnCancel", "Cancel", ButtonPosition(2, 2), 1)
                btn2.TabIndex = 1
                btn2.TabStop = True
                pnlButtons.Controls.AddRange({btn1, btn2})
        End Select
    End Sub

    Private Sub Create_pnlCaption()
        pnlCaption.BackColor = MyBackColor
        pnlCaption.Dock = System.Windows.Forms.DockStyle.Top
        pnlCaption.Name = "pnlCaption"
        pnlCaption.Height = CAPTION_PANEL_HEIGHT
        pnlCaption.TabStop = False

        ' The image must be built first, because Create_lblCaption positions the caption according
        ' to whether imgCaption ended up as Nothing.
        Call Create_imgCaption()
        pnlCaption.Controls.Add(imgCaption)
        Call Create_lblCaption()
        pnlCaption.Controls.Add(lblCaption)
    End Sub

    ''' <summary>
    ''' Returns the top-left of button BtnNr out of NrBtns, centered on MyWidth \ 2 with
    ''' BUTTON_SPACING gaps. With MyWidth 440 (mid 220), one button sits at 185; two sit at 145 and
    ''' 225; three sit at 105, 185 and 265, each 70 wide with 10-pixel gaps.
    ''' </summary>
    Private Function ButtonPosition(NrBtns As Integer, BtnNr As Integer) As Point
        Dim left As Integer
        Dim mid As Integer

        mid = MyWidth \ 2

        Select Case NrBtns
            Case 1
                left = mid - BUTTON_WIDTH \ 2

            Case 2
                Select Case BtnNr
                    Case 1
                        left = mid - BUTTON_SPACING \ 2 - BUTTON_WIDTH
                    Case 2
                        left = mid + BUTTON_SPACING \ 2
                End Select

            Case 3
                Select Case BtnNr
                    Case 1
                        left = mid - BUTTON_WIDTH \ 2 - BUTTON_SPACING - BUTTON_WIDTH
                    Case 2
                        left = mid - BUTTON_WIDTH \ 2
                    Case 3
                        left = mid + BUTTON_WIDTH \ 2 + BUTTON_SPACING
                End Select
        End Select

        ' The Y value is relative to pnlButtons, not to the form.
        ButtonPosition = New Point(left, BUTTON_TOP)

    End Function

End Class

' Turns a user control into a custom title bar for the form that hosts it: it paints the host
' form's caption, swaps button images on hover, shows a help tooltip, and lets the user drag the
' host form around. Dragging shares three fields (mouseOffset, isMouseDown, fr). MouseDown records
' the offset, MouseMove moves the form while the flag is set, and MouseUp clears it.
' OnCreateControl must run before a drag starts because it sets fr and wires the same handlers to
' the host form's own mouse events.
Imports System.ComponentModel

Partial Public Class EntryTheme
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler Panel5.MouseDown, AddressOf Panel5_MouseDown
    End Sub
    ''' <summary>
    ''' When True, clicking the close box skips Application.Exit. pbxClose_Click still disposes the
    ''' parent form either way, because both handlers are attached to pbxClose.Click.
    ''' </summary>
    Public reg_close As Boolean
    Private Sub pbxClose_ExitApplication(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxClose.Click
        If reg_close = False Then
            Application.Exit()
        End If
    End Sub
    Private Sub pbxMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxMinimize.Click
        Me.ParentForm.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Disposes only the hosting form, so other forms can stay open when reg_close is True.
    ''' </summary>
    Private Sub pbxClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxClose.Click
        Me.ParentForm.Dispose()
    End Sub
    Public Sub pbxMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxMinimize.MouseEnter
        Me.pbxMinimize.Image = My.Resources.minimize_h
        Me.ToolTip.ToolTipTitle = "Help"
    End Sub
    Public Sub pbxMinimize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxMinimize.MouseLeave
        Me.pbxMinimize.Image = My.Resources.minimize
        ' Hides the tooltip for whichever PictureBox raised the event, here the minimize box.
        Me.ToolTip.Hide(CType(sender, PictureBox))

    End Sub
    Public Sub pbxClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClose.MouseEnter
        Me.pbxClose.Image = My.Resources.close_h
        Me.ToolTip.ToolTipTitle = "Help"

    End Sub
    Public Sub pbxClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClose.MouseLeave
        Me.pbxClose.Image = My.Resources.close
        Me.ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Private Sub EntryTheme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any pixel painted in exactly this gray becomes see-through on the host form.
        Me.ParentForm.TransparencyKey = Color.FromArgb(121, 121, 121)
    End Sub

    Private Sub Panel5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel5.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.Black)
            ' Draws the host form's Text at (10, 5) in the panel, so the caption follows changes
            ' to the form's title on each repaint.
            e.Graphics.DrawString(Me.ParentForm.Text, textFont, textBrush, 10, 5)
        End Using

    End Sub
    Private Sub Panel5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A left press starts the drag. The offset keeps the form's corner where it was relative to
        ' the pointer, so the window does not jump on the first move.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mouseOffset = New Point(fr.Left - MousePosition.X, fr.Top - MousePosition.Y)
            isMouseDown = True
        End If
    End Sub
    ''' <summary>
    ''' Worked example: form at (100,50) and pointer at (130,60) give an offset of (-30,-10). When
    ''' the pointer reaches (200,90), the form moves to (170,80).
    ''' </summary>
    Private Sub Panel5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseMove
        If isMouseDown Then
            Dim mousePos As Point = MousePosition
            mousePos.Offset(Me.mouseOffset.X, Me.mouseOffset.Y)
            fr.Location = mousePos
            Me.Refresh()
        End If
    End Sub
    Private mouseOffset As Point
    Private isMouseDown As Boolean = False
    Private fr As Form
    Private Sub Panel5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only a left release ends the drag, matching the left-only press check.
            isMouseDown = False
        End If
    End Sub
    ''' <summary>
    ''' The parent form is read here rather than in the constructor, since the control is not yet
    ''' placed on a form when it is constructed.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        fr = Me.ParentForm
        AddHandler fr.MouseDown, AddressOf Panel5_MouseDown
        AddHandler fr.MouseMove, AddressOf Panel5_MouseMove
        AddHandler fr.MouseUp, AddressOf Panel5_MouseUp
    End Sub
    Private Sub pbxShowHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.MouseLeave
        Me.pbxShowHelp.Image = My.Resources.help1
        ToolTip.Hide(pbxShowHelp)
        Me.Refresh()

    End Sub

    Private Sub pbxShowHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.MouseEnter
        Me.pbxShowHelp.Image = My.Resources.help0
        ' Hover and click both reload the title and text from the public properties, so the
        ' tooltip reflects the latest values assigned by the hosting code.
        ToolTip.ToolTipTitle = ToolTipTitle
        ToolTip.Active = True
        ToolTip.SetToolTip(Me.pbxShowHelp, ToolTipText)
        Me.Refresh()
    End Sub
    Private Sub pbxShowHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.Click
        ToolTip.ToolTipTitle = ToolTipTitle
        ToolTip.Active = True
        ToolTip.SetToolTip(Me.pbxShowHelp, ToolTipText)
        Me.Refresh()
    End Sub
    Private strToolTipText As String
    ''' <summary>
    ''' Body text of the help tooltip. It has no value until the hosting code assigns one.
    ''' </summary>
    Public Property ToolTipText() As String
        Get
            Return strToolTipText
        End Get
        Set(ByVal value As String)
            strToolTipText = value
        End Set
    End Property
    Private strToolTipTitle As String
    Public Property ToolTipTitle() As String
        Get
            Return strToolTipTitle
        End Get
        Set(ByVal Value As String)
            strToolTipTitle = Value
        End Set
    End Property
End Class

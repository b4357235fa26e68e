''' <summary>
''' A user control that draws a custom title bar and navigation strip for the borderless form that
''' hosts it. The host form can be dragged from Panel1, Panel4, Panel5 or its own surface, and the
''' window can be minimized or the whole application closed from it. Navigation buttons swap hover
''' images and route through ManageForms, which closes or hides the current host and shows one of
''' the four form fields. Dragging shares mouseOffset, isMouseDown and fr, and fr is only set once
''' OnCreateControl runs. A help icon shows a tooltip built from the ToolTipText and ToolTipTitle
''' properties.
''' </summary>
Public Class Theme
    ''' <summary>
    ''' Host code assigns these four screens; ManageForms shows the matching one when the user
    ''' navigates.
    ''' </summary>
    Public frmHome As Form = Nothing
    Public frmReports As Form = Nothing
    Public frmOptions As Form = Nothing
    Public frmSupport As Form = Nothing

    Public Sub New()
        InitializeComponent()
        ' Only MouseDown is attached here for the three panels; their MouseMove and MouseUp use
        ' Handles clauses, and all three MouseDown routes end in Panel1_MouseDown.
        AddHandler Panel1.MouseDown, AddressOf Panel1_MouseDown
        AddHandler Panel4.MouseDown, AddressOf Panel4_MouseDown
        AddHandler Panel5.MouseDown, AddressOf Panel5_MouseDown
    End Sub

    Public Sub pbxMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxMinimize.Click, tsmiMinimize.Click
        ' Minimizes the host form rather than the control; the same handler serves the picture box
        ' and its menu item.
        Me.ParentForm.WindowState = FormWindowState.Minimized
    End Sub

    Public Sub pbxClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClose.Click, tsmiClose.Click
        ' Application.Exit ends the whole application, not just the host form, so every open
        ' screen closes.
        Application.Exit()
    End Sub

    Public Sub Theme_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any pixel of the host form painted in exactly this RGB color is shown as transparent, so
        ' the form's visible outline follows what is drawn in other colors.
        Me.ParentForm.TransparencyKey = Color.FromArgb(&H79, &H79, &H79)
    End Sub

    Public Sub pbxTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.Black)
            ' Draws the host form's Text as the caption, read at paint time, so a changed title
            ' shows on the next repaint.
            e.Graphics.DrawString(Me.ParentForm.Text, textFont, textBrush, 10, 5)
        End Using
    End Sub

    Public Sub Panel4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint
        Using textFont As New Font("Trebuchet MS", 8, FontStyle.Bold), textBrush As New SolidBrush(Color.Black)
            ' Draws a fixed 8-point label at (45,20) inside Panel4.
            e.Graphics.DrawString("Child Safe Solutions", textFont, textBrush, 45, 20)
        End Using
    End Sub

    Public Sub pbxMinimize_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxMinimize.MouseEnter
        ' Each button has a normal image and an "_h" image; entering shows the "_h" one and sets
        ' the title of the single ToolTip shared by all buttons, so the title is whatever the last
        ' entered button set.
        pbxMinimize.Image = My.Resources.minimize_h
        ToolTip.ToolTipTitle = "Help"
    End Sub

    Public Sub pbxMinimize_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxMinimize.MouseLeave
        pbxMinimize.Image = My.Resources.minimize
        ' The cast means this handler expects a PictureBox sender; leaving restores the normal
        ' image and hides the shared tooltip for that box.
        ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Public Sub pbxClose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClose.MouseEnter
        pbxClose.Image = My.Resources.close_h
        ToolTip.ToolTipTitle = "Help"
    End Sub

    Public Sub pbxClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClose.MouseLeave
        pbxClose.Image = My.Resources.close
        ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Public Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.Black)
            ' Same caption drawing as pbxTop_Paint, offset to (5,5) within Panel1.
            e.Graphics.DrawString(Me.ParentForm.Text, textFont, textBrush, 5, 5)
        End Using
    End Sub

    Public Sub pbxHome_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxHome.MouseHover
        ' Home reacts to MouseHover rather than MouseEnter, so its highlight and title appear only
        ' after the pointer rests on it briefly.
        pbxHome.Image = My.Resources.home_h
        ToolTip.ToolTipTitle = "Home"
    End Sub

    Public Sub pbxHome_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxHome.MouseLeave
        pbxHome.Image = My.Resources.home

        ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Public Sub pbxReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxReport.MouseLeave
        pbxReport.Image = My.Resources.reports

        ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Public Sub pbxReport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxReport.MouseEnter
        pbxReport.Image = My.Resources.reports_h
        ToolTip.ToolTipTitle = "Report"
    End Sub

    Public Sub pbxOptions_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxOptions.MouseLeave
        pbxOptions.Image = My.Resources.options
        ToolTip.Hide(CType(sender, PictureBox))

    End Sub

    Public Sub pbxOptions_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxOptions.MouseEnter
        pbxOptions.Image = My.Resources.options_h
        ToolTip.ToolTipTitle = "Settings"
    End Sub

    Public Sub pbxSupport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSupport.MouseEnter
        pbxSupport.Image = My.Resources.support_h
        ToolTip.ToolTipTitle = "Contact"
    End Sub

    Public Sub pbxSupport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSupport.MouseLeave
        pbxSupport.Image = My.Resources.support
        ToolTip.Hide(CType(sender, PictureBox))
    End Sub

    Public Sub pbxHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxHelp.MouseEnter
        pbxHelp.Image = My.Resources.help_h
        ToolTip.ToolTipTitle = "Guide"
    End Sub

    Public Sub pbxHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxHelp.MouseLeave
        pbxHelp.Image = My.Resources.help
        ToolTip.Hide(CType(sender, PictureBox))
    End Sub


    Public Sub pbxHome_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxHome.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.White)
            ' Each navigation box draws its own white bold label starting at x=40, y=8 on top of
            ' its image.
            e.Graphics.DrawString("Home", textFont, textBrush, 40, 8)
        End Using
    End Sub

    Public Sub pbxReport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxReport.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.White)
            e.Graphics.DrawString("Reports", textFont, textBrush, 40, 8)
        End Using
    End Sub

    ''' <summary>
    ''' Host form's top-left minus the pointer position at press time; usually negative on both axes
    ''' because the press lands inside the form.
    ''' </summary>
    Private mouseOffset As Point
    ''' <summary>
    ''' One drag flag shared by all three panels and the form surface; it is set by a left press and
    ''' cleared only by a left release.
    ''' </summary>
    Public isMouseDown As Boolean = False

    Public Sub pbxOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxOptions.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.White)
            e.Graphics.DrawString("Settings", textFont, textBrush, 40, 8)
        End Using
    End Sub

    Public Sub pbxSupport_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxSupport.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.White)
            e.Graphics.DrawString("Contact", textFont, textBrush, 40, 8)
        End Using
    End Sub

    Public Sub pbxHelp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxHelp.Paint
        Using textFont As New Font("Trebuchet MS", 10, FontStyle.Bold), textBrush As New SolidBrush(Color.White)
            e.Graphics.DrawString("Guide", textFont, textBrush, 40, 8)
        End Using
    End Sub

    Public Sub pbxHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxHome.Click, tsmiHome.Click
        ' The home screen is recognised by the form name frmUser, the same name ManageForms uses
        ' to decide between hiding and closing.
        If Not Me.ParentForm.Name = "frmUser" Then ManageForms("Home")
    End Sub

    Public Sub pbxReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxReport.Click, tsmiReports.Click
        If Not Me.ParentForm.Name = "frmReports" Then ManageForms("Reports")
    End Sub

    Public Sub pbxOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxOptions.Click, tsmiOptions.Click
        If Not Me.ParentForm.Name = "frmOptions" Then ManageForms("Options")
    End Sub

    Public Sub pbxSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSupport.Click, tsmiSupport.Click
        If Not Me.ParentForm.Name = "frmSupport" Then ManageForms("Support")
    End Sub

    Public Sub pbxHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxHelp.Click, tsmiHelp.Click
        ' Opens the compiled help (.chm) file from the executable's startup folder with its
        ' default handler.
        Process.Start(Application.StartupPath & "\Child Safe Solutions.chm")
    End Sub

    ''' <summary>
    ''' Leaves the current host and shows the requested screen; an unrecognised name does nothing.
    ''' </summary>
    Public Sub ManageForms(ByVal strFormName As String)
        If strFormName = "Home" Then

            ' The frmUser form is only hidden so it stays alive to be shown again, while any other
            ' host is closed and a garbage collection is forced.
            If Not Me.ParentForm.Name = "frmUser" Then
                Me.ParentForm.Close()
                GC.Collect()

            Else
                Me.ParentForm.Hide()
            End If
            ' Only the Home branch tolerates an unassigned target; the other branches call Show
            ' directly, so frmReports, frmOptions and frmSupport must be set first.
            If Not frmHome Is Nothing Then
                frmHome.Show()
                frmHome.BringToFront()
            End If


        ElseIf strFormName = "Reports" Then
            If Not Me.ParentForm.Name = "frmUser" Then
                Me.ParentForm.Close()
                GC.Collect()

            Else
                Me.ParentForm.Hide()
            End If
            frmReports.Show()
            frmReports.BringToFront()
        ElseIf strFormName = "Options" Then
            If Not Me.ParentForm.Name = "frmUser" Then
                Me.ParentForm.Close()
                GC.Collect()

            Else
                Me.ParentForm.Hide()
            End If
            frmOptions.Show()
            frmOptions.BringToFront()
        ElseIf strFormName = "Support" Then
            If Not Me.ParentForm.Name = "frmUser" Then
                Me.ParentForm.Close()
                GC.Collect()

            Else
                Me.ParentForm.Hide()
            End If
            frmSupport.Show()
            frmSupport.BringToFront()
        End If
    End Sub

    Public Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A left press starts the drag. The offset keeps the form's corner where it was relative to
        ' the pointer, so the window does not jump on the first move.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mouseOffset = New Point(fr.Left - MousePosition.X, fr.Top - MousePosition.Y)
            isMouseDown = True
        End If
    End Sub

    Public Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        If isMouseDown = True Then
            Dim myPosition As Point = MousePosition
            ' Example: form at (100,50) and press at (130,60) give an offset of (-30,-10); moving
            ' the pointer to (200,90) places the form at (170,80), keeping the same grab point.
            myPosition.Offset(mouseOffset.X, mouseOffset.Y)
            fr.Location = myPosition
            ' Refresh repaints the control synchronously at each step instead of waiting for
            ' queued paint messages.
            Me.Refresh()
        End If
    End Sub

    Public Sub Panel1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A right or middle release leaves the drag running, since only a left release clears
            ' the flag.
            isMouseDown = False
        End If
    End Sub
    ''' <summary>
    ''' The host form captured in OnCreateControl; every drag handler moves this form, so no drag
    ''' works before it is set.
    ''' </summary>
    Dim fr As Form
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' ParentForm is read here, once the control has been created inside the form, rather than
        ' in the constructor.
        fr = Me.ParentForm
        ' Wiring the form's own mouse events lets the user drag by any uncovered part of the form;
        ' one press runs three handlers that all compute the same offset from the same pointer
        ' position, giving the result of a single call.
        AddHandler fr.MouseDown, New MouseEventHandler(AddressOf Panel1_MouseDown)
        AddHandler fr.MouseMove, New MouseEventHandler(AddressOf Panel1_MouseMove)
        AddHandler fr.MouseUp, New MouseEventHandler(AddressOf Panel1_MouseUp)

        AddHandler fr.MouseDown, New MouseEventHandler(AddressOf Panel4_MouseDown)
        AddHandler fr.MouseMove, New MouseEventHandler(AddressOf Panel4_MouseMove)
        AddHandler fr.MouseUp, New MouseEventHandler(AddressOf Panel4_MouseUp)

        AddHandler fr.MouseDown, New MouseEventHandler(AddressOf Panel5_MouseDown)
        AddHandler fr.MouseMove, New MouseEventHandler(AddressOf Panel5_MouseMove)
        AddHandler fr.MouseUp, New MouseEventHandler(AddressOf Panel5_MouseUp)
    End Sub
    Public Sub Panel4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Forwards to Panel1_MouseDown so all drag surfaces share one offset and one flag.
        Panel1_MouseDown(sender, e)
    End Sub

    Public Sub Panel4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseMove
        ' Same move logic as Panel1_MouseMove, reading the shared offset and flag.
        If isMouseDown = True Then
            Dim myPosition As Point = MousePosition
            myPosition.Offset(mouseOffset.X, mouseOffset.Y)
            fr.Location = myPosition
            Me.Refresh()
        End If
    End Sub

    Public Sub Panel4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel4.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub

    Public Sub Panel5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Panel1_MouseDown(sender, e)
    End Sub

    Public Sub Panel5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseMove
        If isMouseDown = True Then
            Dim myPosition As Point = MousePosition
            myPosition.Offset(mouseOffset.X, mouseOffset.Y)
            fr.Location = myPosition
            Me.Refresh()
        End If
    End Sub

    Public Sub Panel5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel5.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub

    Public Sub pbxIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxIcon.Click

    End Sub

    ''' <summary>
    ''' Backing fields for the help icon's tooltip; they stay unset until the host assigns the
    ''' properties.
    ''' </summary>
    Dim strToolTipText As String
    Dim strToolTipTitle As String
    Private Sub pbxShowHelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.MouseLeave
        ' Restores the idle help image and hides the tooltip for this box only.
        pbxShowHelp.Image = My.Resources.help1
        ToolTip.Hide(pbxShowHelp)
        Me.Refresh()
    End Sub

    Private Sub pbxShowHelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.MouseEnter
        pbxShowHelp.Image = My.Resources.help0
        ToolTip.ToolTipTitle = strToolTipTitle
        ToolTip.Active = True
        ' The properties are read at hover time, so values the host assigns later take effect on
        ' the next hover.
        ToolTip.SetToolTip(pbxShowHelp, ToolTipText)
        Me.Refresh()
    End Sub

    Private Sub pbxShowHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxShowHelp.Click
        ' Clicking re-applies the title and text so the tooltip can reappear after being hidden,
        ' without leaving and re-entering the icon.
        ToolTip.ToolTipTitle = strToolTipTitle
        ToolTip.Active = True
        ToolTip.SetToolTip(pbxShowHelp, ToolTipText)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Text for the help icon's tooltip, applied on hover and click.
    ''' </summary>
    Public Property ToolTipText() As String
        Get
            Return Me.strToolTipText
        End Get
        Set(ByVal value As String)
            Me.strToolTipText = value
        End Set
    End Property

    ''' <summary>
    ''' Title for the help icon's tooltip; this property is separate from the ToolTip component's
    ''' own title, which it is copied into on hover and click.
    ''' </summary>
    Public Property ToolTipTitle() As String
        Get
            Return Me.strToolTipTitle
        End Get
        Set(ByVal value As String)
            Me.strToolTipTitle = value
        End Set
    End Property

End Class

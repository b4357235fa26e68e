Imports System.Reflection
Imports Skinner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests move the real pointer and show windows, so the assembly attribute above keeps test
''' collections from running at once.
''' </summary>
Public Class SkinTests
    ''' <summary>Raises a protected On... event method, as the control's window would.</summary>
    Friend Shared Sub Raise(ByVal ctl As Control, ByVal name As String, ByVal e As EventArgs)
        ' "MouseDown" becomes OnMouseDown; if no such protected method exists, GetMethod gives
        ' Nothing and Invoke throws.
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, New Object() {e})
    End Sub

    Private Shared Function Press(ByVal button As MouseButtons) As MouseEventArgs
        ' Every event reports the point (5, 5), so any move the form makes comes from
        ' Cursor.Position, which Drag sets.
        Return New MouseEventArgs(button, 1, 5, 5, 0)
    End Function

    Private Shared Function Host(ByVal skin As Control) As Form
        ' A manual start at (100, 100) fixes where each drag ends: one drag of (40, 30) gives
        ' (140, 130).
        Dim f As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Location = New Point(100, 100), .ClientSize = skin.Size}
        skin.Dock = DockStyle.Fill
        f.Controls.Add(skin)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Presses on panel, moves the pointer by (40, 30) and returns where the form went.</summary>
    Private Shared Function Drag(ByVal f As Form, ByVal panel As Control, ByVal button As MouseButtons) As Point
        ' Start is read on each call, so a second drag begins where the first left the form.
        Dim start As Point = f.Location
        Cursor.Position = New Point(start.X + 300, start.Y + 10)
        Raise(panel, "MouseDown", Press(button))
        Cursor.Position = New Point(start.X + 340, start.Y + 40)
        Raise(panel, "MouseMove", Press(MouseButtons.None))
        Return f.Location
    End Function

    <Fact>
    Public Sub ThemeDragsItsFormWithTheLeftButtonOnly()
        Dim skin As New Theme()
        Using f As Form = Host(skin)
            Assert.Equal(New Point(140, 130), Drag(f, skin.Panel1, MouseButtons.Left))
            Raise(skin.Panel1, "MouseUp", Press(MouseButtons.Left))
            ' The right button must leave the form at (140, 130).
            Assert.Equal(New Point(140, 130), Drag(f, skin.Panel4, MouseButtons.Right))
            ' Panel5 with the left button moves the form on from (140, 130) to (180, 160).
            Assert.Equal(New Point(180, 160), Drag(f, skin.Panel5, MouseButtons.Left))
        End Using
    End Sub

    <Fact>
    Public Sub EntryThemeDragsItsFormUntilTheButtonIsReleased()
        Dim skin As New EntryTheme()
        Using f As Form = Host(skin)
            Assert.Equal(New Point(140, 130), Drag(f, skin.Panel5, MouseButtons.Left))
            Raise(skin.Panel5, "MouseUp", Press(MouseButtons.Left))
            ' After release, a move to (600, 600) must leave the form where the drag put it.
            Cursor.Position = New Point(600, 600)
            Raise(skin.Panel5, "MouseMove", Press(MouseButtons.None))
            Assert.Equal(New Point(140, 130), f.Location)
        End Using
    End Sub

    <Fact>
    Public Sub BothSkinsMakeTheirGreySeeThroughOnTheHostForm()
        For Each skin As Control In New Control() {New Theme(), New EntryTheme()}
            Using f As Form = Host(skin)
                ' Each skin sets this grey as its host's TransparencyKey.
                Assert.Equal(Color.FromArgb(121, 121, 121), f.TransparencyKey)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EntryThemeDrawsTheTitleInPlaceWhenOnlyPartIsRepainted()
        Dim skin As New EntryTheme()
        Using f As Form = Host(skin), canvas As New Bitmap(skin.Panel5.Width, 30), g As Graphics = Graphics.FromImage(canvas)
            f.Text = "Uninstall"
            g.Clear(Color.White)
            ' The clip covers only x 200 to 300, yet the title must start between x 10 and 20, so
            ' it is drawn at its own place and not shifted into the clip.
            Raise(skin.Panel5, "Paint", New PaintEventArgs(g, New Rectangle(200, 0, 100, 30)))
            ' Dark ink on the white canvas, counted by the red channel.
            Dim inked = From x In Enumerable.Range(0, canvas.Width), y In Enumerable.Range(0, canvas.Height)
                        Where canvas.GetPixel(x, y).R < 128 Select x
            Assert.InRange(inked.Min(), 10, 20)
            Assert.InRange(inked.Max(), 20, 150)
        End Using
    End Sub

    <Fact>
    Public Sub HelpIconPutsTheHostsTitleAndTextOnTheBalloon()
        Dim skin As New Theme() With {.ToolTipTitle = "Reports", .ToolTipText = "Pick a day to see its report."}
        Using f As Form = Host(skin)
            Raise(skin.pbxShowHelp, "Click", EventArgs.Empty)
            ' A click on the help icon copies the skin's title and text onto its ToolTip for that
            ' icon.
            Assert.Equal("Reports", skin.ToolTip.ToolTipTitle)
            Assert.Equal("Pick a day to see its report.", skin.ToolTip.GetToolTip(skin.pbxShowHelp))
        End Using
    End Sub
End Class

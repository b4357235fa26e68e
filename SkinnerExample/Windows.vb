''' <summary>
''' An example host for Skinner.Theme: four windows under the names that the skin compares, each
''' skinned by a docked Theme whose targets are the host's windows.
''' </summary>
Public MustInherit Class HostWindow
    Inherits Form
    Private ReadOnly Theme1 As New Skinner.Theme

    Protected Sub New(ByVal strTitle As String)
        Me.Name = Me.GetType().Name
        Me.Text = strTitle
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ClientSize = Theme1.Size
        Theme1.Dock = DockStyle.Fill
        Theme1.ToolTipTitle = strTitle
        Theme1.ToolTipText = "The " & strTitle & " window of the skin's example."
        Me.Controls.Add(Theme1)
    End Sub

    ''' <summary>
    ''' The targets are set each time the window is shown, since ManageForms closes every window
    ''' but frmUser and the default instance of a closed window is a new one.
    ''' </summary>
    Private Sub HostWindow_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Theme1.frmHome = My.Forms.frmUser
            Theme1.frmReports = My.Forms.frmReports
            Theme1.frmOptions = My.Forms.frmOptions
            Theme1.frmSupport = My.Forms.frmSupport
        End If
    End Sub
End Class

Public Class frmUser
    Inherits HostWindow
    Public Sub New()
        MyBase.New("Home")
    End Sub
End Class

Public Class frmReports
    Inherits HostWindow
    Public Sub New()
        MyBase.New("Reports")
    End Sub
End Class

Public Class frmOptions
    Inherits HostWindow
    Public Sub New()
        MyBase.New("Options")
    End Sub
End Class

Public Class frmSupport
    Inherits HostWindow
    Public Sub New()
        MyBase.New("Support")
    End Sub
End Class

Imports Skinner
Imports SkinnerExample

''' <summary>The skin's navigation, through Theme on the example's windows.</summary>
Public Class ExampleTests
    Implements IDisposable

    ''' <summary>
    ''' Single throws unless the window holds exactly one Theme among its direct controls, which is
    ''' what HostWindow adds.
    ''' </summary>
    Private Shared Function SkinOf(ByVal f As Form) As Theme
        Return f.Controls.OfType(Of Theme)().Single()
    End Function

    Private Shared Function Shown() As Form()
        ' Hidden windows stay in OpenForms, so only visible ones are kept; a window the skin hides
        ' but does not dispose is left out.
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
    End Function

    <Fact>
    Public Sub SideButtonsHideHomeCloseOthersAndSkipTheWindowTheySitOn()
        Dim home As New frmUser()
        home.Show()
        SkinOf(home).pbxReport_Click(Nothing, EventArgs.Empty)
        Dim reports As Form = SkinOf(home).frmReports
        ' Leaving Home hides it but keeps it alive, while a window other than Home is disposed
        ' when it is left, as the checks below show.
        Assert.False(home.Visible)
        Assert.False(home.IsDisposed)
        Assert.Equal(New Form() {reports}, Shown())

        Dim skin As Theme = SkinOf(reports)
        skin.pbxOptions_Click(Nothing, EventArgs.Empty)
        Dim options As Form = skin.frmOptions
        Assert.True(reports.IsDisposed)
        Assert.Equal(New Form() {options}, Shown())

        ' Options is pressed on the Options window itself, so the same single window must still be
        ' the only one shown.
        SkinOf(options).pbxOptions_Click(Nothing, EventArgs.Empty)
        Assert.Equal(New Form() {options}, Shown())
    End Sub

    <Fact>
    Public Sub HomeShowsFrmHomeOnlyWhenItIsSet()
        Dim support As New frmSupport()
        support.Show()
        Dim skin As Theme = SkinOf(support)
        skin.pbxHome_Click(Nothing, EventArgs.Empty)
        Dim home As Form = skin.frmHome
        Assert.Equal("frmUser", home.Name)
        Assert.Equal(New Form() {home}, Shown())

        SkinOf(home).pbxSupport_Click(Nothing, EventArgs.Empty)
        Dim again As Form = SkinOf(home).frmSupport
        skin = SkinOf(again)
        ' With no Home target, the Home button still closes the current window but shows nothing
        ' in its place.
        skin.frmHome = Nothing
        skin.pbxHome_Click(Nothing, EventArgs.Empty)
        Assert.True(again.IsDisposed)
        Assert.Empty(Shown())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copied to an array first, since disposing a form removes it from OpenForms while the
        ' loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
    End Sub
End Class

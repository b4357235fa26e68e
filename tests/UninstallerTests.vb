Imports System.Configuration
Imports System.Reflection
Imports HMSUninstaller
Imports MySqlConnector

Public Class UninstallerTests
    ''' <summary>Runs one statement on the uninstaller's database, with @p0, @p1... bound to values.</summary>
    Private Shared Sub Execute(ByVal sql As String, ByVal ParamArray values As Object())
        ' Same connection string as Common.CreateDataTable, so the rows seeded here are the ones
        ' the uninstaller reads.
        Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("HMSConnection").ConnectionString)
            con.Open()
            Using cmd As New MySqlCommand(sql, con)
                For i As Integer = 0 To values.Length - 1
                    ' values(0) binds to @p0, values(1) to @p1, and so on.
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>ann has a row in each table; bob only an advanced restriction that is lifted.</summary>
    Private Shared Sub Seed()
        For Each table As String In {"UsrProgramAccessMaster", "UsrComp_InternetUsageSpecMaster", "UsrLockOut"}
            ' Each table is emptied first, so repeated seeding leaves exactly one ann row; the
            ' table name is joined into the text, while the values are bound.
            Execute("DELETE FROM " & table)
            Execute("INSERT INTO " & table & " (UsrAccountID_FK) VALUES (@p0)", "ann")
        Next
        Execute("DELETE FROM UsrWindowsConfigRestriction")
        ' bob has a row with IsRestricted 0, so a lookup must read the flag and not just find a
        ' row.
        Execute("INSERT INTO UsrWindowsConfigRestriction (UsrAccountID_FK, IsRestricted) VALUES (@p0, 1), (@p1, 0)", "ann", "bob")
    End Sub

    <Fact>
    Public Sub UninstallShowsProgressEnablesOkAndATickFillsTheBar()
        Using f As New frmUninstall()
            f.UninstallCss()
            Assert.True(f.tmrUninstaller.Enabled)
            Assert.True(f.pbxOK.Enabled)
            ' Visible reads False while the control sits on a form that was never shown; taken off
            ' the form, it reports its own flag.
            f.Controls.Remove(f.pbUninstaller)
            Assert.True(f.pbUninstaller.Visible)
            Dim deadline As Date = Now.AddSeconds(5)
            ' DoEvents lets the timer tick; the loop gives up after five seconds.
            Do While f.pbUninstaller.Value < f.pbUninstaller.Maximum AndAlso Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Loop
            Assert.Equal(f.pbUninstaller.Maximum, f.pbUninstaller.Value)
        End Using
    End Sub

    <Fact>
    Public Sub TheFormAndItsControlsHaveRoundedCorners()
        Using f As New frmUninstall()
            ' With a corner arc of diameter 10, the corner pixel (0, 0) falls outside the region
            ' while the centre stays inside.
            Assert.False(f.Region.IsVisible(0, 0))
            Assert.True(f.Region.IsVisible(f.Width \ 2, f.Height \ 2))
            Assert.False(f.EntryTheme1.Region.IsVisible(0, 0))
            ' Panel5 sits inside EntryTheme1, so rounding must reach nested controls, as
            ' MakeRoundedControls does with bChildren True.
            Assert.False(f.EntryTheme1.Panel5.Region.IsVisible(0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub CreateDataTableReturnsTheRowsTheWherePicksAndThrowsOnAMissingTable()
        Seed()
        Dim c As New Common()
        Dim dt As DataTable = c.CreateDataTable("SELECT * FROM UsrWindowsConfigRestriction WHERE IsRestricted = 1", "Restricted")
        Assert.Equal("Restricted", dt.TableName)
        ' bob's row is filtered out by IsRestricted = 1, leaving only ann.
        Assert.Equal({"ann"}, dt.Rows.Cast(Of DataRow)().Select(Function(r) r("UsrAccountID_FK")))
        Assert.ThrowsAny(Of MySqlException)(Function() c.CreateDataTable("SELECT * FROM UsrNoSuchTable", "None"))
    End Sub

    <Fact>
    Public Sub EachLookupFlagsAUserWithRestrictionsOnly()
        Seed()
        Dim lookups As String(,) = {{"GetProgramAccess", "bProgramAccess"}, {"GetComputerInternetAccess", "bComputerInternetAccess"},
                                    {"GetLockoutUser", "bLockoutUser"}, {"GetAdvancedRestriction", "bAdvanced"}}
        Using ann As New frmUninstall(), bob As New frmUninstall()
            For i As Integer = 0 To lookups.GetUpperBound(0)
                CallByName(ann, lookups(i, 0), CallType.Method, "ann")
                CallByName(bob, lookups(i, 0), CallType.Method, "bob")
                ' Each lookup sets the private Boolean field named in its pair.
                Dim flag As FieldInfo = GetType(frmUninstall).GetField(lookups(i, 1), BindingFlags.NonPublic Or BindingFlags.Instance)
                ' The method name is the failure message, so a failing lookup is named.
                Assert.True(CBool(flag.GetValue(ann)), lookups(i, 0))
                Assert.False(CBool(flag.GetValue(bob)), lookups(i, 0))
            Next
        End Using
    End Sub
End Class

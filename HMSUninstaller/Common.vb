Imports System.Configuration
Imports System.Drawing.Drawing2D
Imports MySqlConnector
''' <summary>
''' Helpers that the uninstaller's form shares: the rounded window shape, the user it works on,
''' the database lookups and the error box.
''' </summary>
Public Class Common
    ''' <summary>
    ''' The Windows user whose registry hive is cleaned. It starts as the user running the program.
    ''' </summary>
    Public Shared gUserName As String = Environment.UserName

    Public Shared Sub MakeRoundedForm(ByVal frm As Form)
        frm.Region = RoundedRegion(frm.Size)
    End Sub

    ''' <summary>
    ''' Rounds each control on parent; with bChildren True the controls inside those are rounded too.
    ''' </summary>
    Public Shared Sub MakeRoundedControls(ByVal parent As Control, ByVal bChildren As Boolean)
        For Each ctl As Control In parent.Controls
            ctl.Region = RoundedRegion(ctl.Size)
            If bChildren Then MakeRoundedControls(ctl, True)
        Next
    End Sub

    Private Shared Function RoundedRegion(ByVal size As Size) As Region
        Const d As Integer = 10
        Dim path As New GraphicsPath()
        path.AddArc(0, 0, d, d, 180, 90)
        path.AddArc(size.Width - d, 0, d, d, 270, 90)
        path.AddArc(size.Width - d, size.Height - d, d, d, 0, 90)
        path.AddArc(0, size.Height - d, d, d, 90, 90)
        path.CloseFigure()
        Return New Region(path)
    End Function

    ''' <summary>
    ''' Runs the query on the database named by the HMSConnection connection string and returns its
    ''' rows in a table named strTableName. Errors reach the caller.
    ''' </summary>
    Public Function CreateDataTable(ByVal strSQL As String, ByVal strTableName As String) As DataTable
        Dim dt As New DataTable(strTableName)
        Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("HMSConnection").ConnectionString)
            Dim da As New MySqlDataAdapter(strSQL, con)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Sub MessageShow_Error(ByVal strMessage As String)
        MessageBox.Show(strMessage, "Uninstall Hotel Management System", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
End Class

' Runs an uninstall from a small form. On load it looks for three named processes, asks whether to
' kill them, then asks for confirmation; either "No" ends the application. UninstallCss enables
' the OK button and a progress timer. OK deletes a machine registry tree and hands an MsiExec
' removal command to a hidden batch file. A second path, Registry_Entry, undoes per-user
' restrictions: the Get* queries must run first to set the flags it reads, then it enables hive
' privileges, loads a user's NTUSER.DAT under HKEY_USERS, removes policy keys and values, and
' unloads the hive.
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Public Class frmUninstall
	Public Shared gCSSAdmin As String = "CSSAdmin"
	''' <summary>
	''' Shared helper used for the database queries (CreateDataTable) and for reporting their
	''' errors.
	''' </summary>
	Dim c As New Common
	Dim dt As New DataTable("UsrReportSchedule")
	''' <summary>
	''' Set True by GetUsers; from then on each timer tick pins the progress bar at its maximum.
	''' </summary>
	Dim Status As Boolean = False
	''' <summary>
	''' These four flags are set by the matching Get* query when it finds rows and are never reset
	''' to False here, so once set they stay set for any later Registry_Entry call.
	''' </summary>
	Dim bProgramAccess As Boolean = False
	Dim bComputerInternetAccess As Boolean = False
	Dim bLockoutUser As Boolean = False
	Dim bAdvanced As Boolean = False
    Dim bRegistryHive As Boolean = False
    Dim bInUse As Boolean = False
    Dim bUninstall As Boolean = False
    ''' <summary>
    ''' Records whether the last RegLoadKey returned 0; Registry_Entry touches the hive only when it
    ''' is True.
    ''' </summary>
    Dim bPathFound As Boolean = False
    Dim dtDBUsers As New DataTable("UsrAccountMaster")
	Dim dtUsrProgramAccessMaster As New DataTable("UsrProgramAccessMaster")
    ''' <summary>
    ''' Token functions return nonzero on success, while RegLoadKey and RegUnLoadKey return a Win32
    ''' error code where 0 means success.
    ''' </summary>
    Private Declare Function GetCurrentProcess Lib "kernel32" () As IntPtr
    Private Declare Function OpenProcessToken Lib "advapi32" (ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As UInteger, ByRef TokenHandle As IntPtr) As Integer
    Private Declare Function LookupPrivilegeValue Lib "advapi32" (ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As LUID) As Integer
    Private Declare Function AdjustTokenPrivileges Lib "advapi32" (ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Integer, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer, ByRef PreviousState As TOKEN_PRIVILEGES, ByRef ReturnLength As Integer) As Integer
    Private Declare Function RegLoadKey Lib "advapi32" (ByVal hKey As UInteger, ByVal lpSubKey As String, ByVal lpFile As String) As Integer
    Private Declare Function RegUnLoadKey Lib "advapi32" (ByVal hKey As UInteger, ByVal lpSubKey As String) As Integer
    Private Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Integer
    Private Const TOKEN_ADJUST_PRIVILEGES As UInteger = &H20
    Private Const TOKEN_QUERY As UInteger = &H8
    Private Const SE_PRIVILEGE_ENABLED As UInteger = &H2
    ''' <summary>
    ''' Predefined HKEY_USERS handle, the root under which user hives are loaded and unloaded by
    ''' name.
    ''' </summary>
    Private Const HKEY_USERS As UInteger = &H80000003UI
    ''' <summary>
    ''' Windows requires both of these privileges to be enabled on the caller's token before
    ''' RegLoadKey and RegUnLoadKey succeed; Load_hv enables them.
    ''' </summary>
    Private Const SE_RESTORE_NAME As String = "SeRestorePrivilege"
    Private Const SE_BACKUP_NAME As String = "SeBackupPrivilege"
    ''' <summary>
    ''' Hive name under HKEY_USERS; Load_hv sets it to Common.gUserName, and RegEnable prefixes
    ''' every path with it.
    ''' </summary>
    Dim strKeyName As String
    ''' <summary>
    ''' Matches the native 64-bit LUID layout: an unsigned low 32 bits followed by a signed high 32
    ''' bits.
    ''' </summary>
    Private Structure LUID
        Private lowPart As UInteger
        Private highPart As Integer
    End Structure
    Private Structure LUID_AND_ATTRIBUTES
        Public luid As LUID
        Public attributes As UInteger
    End Structure
    ''' <summary>
    ''' Holds exactly one privilege entry inline, so PrivilegeCount must be 1 for the native side to
    ''' read it correctly.
    ''' </summary>
    Private Structure TOKEN_PRIVILEGES
        Public PrivilegeCount As UInteger
        Public Privileges As LUID_AND_ATTRIBUTES
        Public Function [Size]() As Integer
            ' The marshalled byte size, passed to AdjustTokenPrivileges as the buffer length.
            Return Marshal.SizeOf(Me)
        End Function
    End Structure
    Dim MyToken As IntPtr, TP1 As TOKEN_PRIVILEGES, TP2 As TOKEN_PRIVILEGES
    Dim dtComputerInternetAccess As New DataTable("UsrComp_InternetUsageSpecMaster")
    Dim dtLockoutUser As New DataTable("UsrLockOut")
    Dim dtAdvancedRestriction As New DataTable("UsrWindowsConfigRestriction")
    Dim hBlob As IntPtr
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Common.MakeRoundedForm(Me)
        Common.MakeRoundedControls(Me, True)
    End Sub
    'Prepare the tooltip help file
    Private Sub PrepareHelpToolTip()
        EntryTheme1.ToolTipText = "1. Click OK to proceed with Application Uninstall."
        EntryTheme1.ToolTipTitle = "Application Uninstall Guide"
    End Sub
    ''' <summary>
    ''' Called with False, unload_reg skips RegUnLoadKey and only clears hBlob, so this first call
    ''' unloads nothing.
    ''' </summary>
    Private Sub Load_hv()

        strKeyName = Common.gUserName
        unload_reg(strKeyName, False)

        Dim MyluidB As LUID, retval As Integer
        Dim hProcess As IntPtr
        Dim MyluidR As LUID

        'get the current process and open its token
        hProcess = GetCurrentProcess()

        ' Needs adjust rights to enable privileges and query rights to read the token; a zero
        ' return throws.
        retval = OpenProcessToken(hProcess, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, MyToken)
        If retval = 0 Then
            Throw New Win32Exception()
        End If
        Dim i As Integer, TPSave1 As TOKEN_PRIVILEGES
        ' Nothing as the system name resolves the privilege LUIDs on the local machine.
        retval = LookupPrivilegeValue(Nothing, SE_RESTORE_NAME, MyluidR)
        If retval = 0 Then
            Throw New Win32Exception()
        End If
        retval = LookupPrivilegeValue(Nothing, SE_BACKUP_NAME, MyluidB)
        If retval = 0 Then
            Throw New Win32Exception()
        End If

        TP1.PrivilegeCount = 1
        TP1.Privileges.attributes = SE_PRIVILEGE_ENABLED
        TP1.Privileges.luid = MyluidR
        i = 0

        ' Enables restore with DisableAllPrivileges = 0, so other privileges are untouched; the
        ' previous state goes to TPSave1 and its length to i.
        retval = AdjustTokenPrivileges(MyToken, 0, TP1, TP1.Size, TPSave1, i)
        If retval = 0 Then
            Throw New Win32Exception()
        End If
        TP2.PrivilegeCount = 1
        TP2.Privileges.attributes = SE_PRIVILEGE_ENABLED
        TP2.Privileges.luid = MyluidB

        ' The backup call reuses TPSave1, overwriting the saved state from the restore call.
        retval = AdjustTokenPrivileges(MyToken, 0, TP2, TP2.Size, TPSave1, i)

        bRegistryHive = True
        If retval = 0 Then
            Throw New Win32Exception()
        End If
        ' Closing the handle keeps both privileges enabled on the process token, which later hive
        ' loads and unloads rely on.
        CloseHandle(MyToken)

    End Sub
    ''' <summary>
    ''' Loads the hive file under strKeyName, creates or opens path (which must start with that hive
    ''' name), writes 1 as a DWord when disable is True, closes the keys before unloading, then
    ''' unloads.
    ''' </summary>
    Private Sub Disable(ByVal path As String, ByVal disable As Boolean, ByVal names As String, ByVal message As String, ByVal ip_path As String, ByVal strKeyName As String)

        Dim regKey As RegistryKey, HKU As RegistryKey
        load_reg(ip_path, strKeyName)
        HKU = Registry.Users
        regKey = HKU.CreateSubKey(path)

        If disable = True Then regKey.SetValue(names, 1, RegistryValueKind.DWord)
        regKey.Close()
        HKU.Close()

        unload_reg(strKeyName, True)
    End Sub

    ''' <summary>
    ''' Same sequence as Disable but writes 0, clearing the same policy value.
    ''' </summary>
    Private Sub Enable(ByVal path As String, ByVal disable As Boolean, ByVal names As String, ByVal message As String, ByVal ip_path As String, ByVal strKeyName As String)

        Dim regKey As RegistryKey, HKU As RegistryKey
        load_reg(ip_path, strKeyName)
        HKU = Registry.Users
        regKey = HKU.CreateSubKey(path)

        If disable = True Then regKey.SetValue(names, 0, RegistryValueKind.DWord)
        regKey.Close()
        HKU.Close()

        unload_reg(strKeyName, True)
    End Sub
    ''' <summary>
    ''' A failure such as a missing file or a name already loaded does not throw; it only leaves
    ''' bPathFound False for the caller to check.
    ''' </summary>
    Private Sub load_reg(ByVal ip_path As String, ByVal strKeyName As String)

        Dim MyError As Integer


        MyError = RegLoadKey(HKEY_USERS, strKeyName, ip_path)
        If MyError <> 0 Then
            bPathFound = False
        Else
            bPathFound = True
        End If


    End Sub

    ''' <summary>
    ''' When enable is True a nonzero RegUnLoadKey result throws; unloading fails while any key
    ''' handle into the hive is still open, hence the Close calls before each unload.
    ''' </summary>
    Private Sub unload_reg(ByVal strKeyName As String, ByVal enable As Boolean)
        If enable = True Then
            Dim MyError As Integer

            MyError = RegUnLoadKey(HKEY_USERS, strKeyName)

            If MyError <> 0 Then
                Throw New Win32Exception()
            End If

        End If

        hBlob = Nothing

    End Sub

    Private Sub frmUninstall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim result As DialogResult

        PrepareHelpToolTip()
        ' Fixed pixel positions for the caption buttons on this form's width.
        EntryTheme1.pbxClose.Location = New Point(284, -1)
        EntryTheme1.pbxMinimize.Location = New Point(242, -1)
        EntryTheme1.reg_close = True

        ' Example: if one of the watched processes is running, the user is asked first and a "Yes"
        ' kills those processes before the uninstall confirmation appears.
        bInUse = IsFileBusy()

        If bInUse Then
            result = MessageBox.Show("Hotel Management System is in use. Do you want to proceed?", "Uninstall Hotel Management System", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Yes Then
                TerminateProcess()
                bUninstall = True
            Else
                bUninstall = False
            End If
        Else
            bUninstall = True
        End If

        ' Either "No" leaves through End, which stops the application at once without running any
        ' further cleanup.
        If bUninstall Then
            result = MessageBox.Show("Are you sure to uninstall Hotel Management System from your system?", "Uninstall Hotel Management System", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Yes Then
                UninstallCss()
            Else
                End
            End If
            
        Else
            End
        End If

    End Sub
    ''' <summary>
    ''' GetUsers runs synchronously before the first timer tick, so the first tick already sees
    ''' Status = True and fills the bar.
    ''' </summary>
    Public Sub UninstallCss()
        lblStatus.Visible = False

        pbUninstaller.Visible = True
        tmrUninstaller.Enabled = True

        GetUsers()
    End Sub
    ''' <summary>
    ''' Until Status is True the bar loops: at its maximum it wraps to the minimum, then steps
    ''' again.
    ''' </summary>
    Private Sub tmrUninstaller_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUninstaller.Tick
        If Status = True Then
            pbUninstaller.Value = pbUninstaller.Maximum
            pbUninstaller.Enabled = False
        Else
            If pbUninstaller.Value = pbUninstaller.Maximum Then pbUninstaller.Value = pbUninstaller.Minimum
            pbUninstaller.PerformStep()
        End If
    End Sub

    Public Sub GetUsers()
        Status = True
        pbxOK.Enabled = True
    End Sub
    ''' <summary>
    ''' Quotes in the name are doubled before it is placed in the SQL text; any row sets
    ''' bProgramAccess, and an error is shown while the flag stays as it was.
    ''' </summary>
    Public Sub GetProgramAccess(ByVal username As String)
        Try
            dtUsrProgramAccessMaster = c.CreateDataTable("Select * From UsrProgramAccessMaster WHERE UsrAccountID_FK = '" & Replace(username, "'", "''") & "'", dtUsrProgramAccessMaster.TableName)
            If dtUsrProgramAccessMaster.Rows.Count > 0 Then
                bProgramAccess = True
            End If

        Catch ex As Exception
            c.MessageShow_Error(ex.Message)

        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as GetProgramAccess, setting bComputerInternetAccess from the internet usage
    ''' table.
    ''' </summary>
    Public Sub GetComputerInternetAccess(ByVal username As String)
        Try

            dtComputerInternetAccess = c.CreateDataTable("SELECT * FROM UsrComp_InternetUsageSpecMaster WHERE UsrAccountID_FK = '" & Replace(username, "'", "''") & "'", dtComputerInternetAccess.TableName)
            If dtComputerInternetAccess.Rows.Count > 0 Then
                bComputerInternetAccess = True
            End If

        Catch ex As Exception
            c.MessageShow_Error(ex.Message)

        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern, setting bLockoutUser when the lockout table has rows for the user.
    ''' </summary>
    Public Sub GetLockoutUser(ByVal username As String)
        Try
            dtLockoutUser = c.CreateDataTable("SELECT * FROM UsrLockOut WHERE UsrAccountID_FK = '" & Replace(username, "'", "''") & "'", dtLockoutUser.TableName)
            If dtLockoutUser.Rows.Count > 0 Then
                bLockoutUser = True
            End If

        Catch ex As Exception
            c.MessageShow_Error(ex.Message)

        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Only rows with IsRestricted = 1 count toward setting bAdvanced.
    ''' </summary>
    Public Sub GetAdvancedRestriction(ByVal username As String)
        Try

            dtAdvancedRestriction = c.CreateDataTable("SELECT * FROM UsrWindowsConfigRestriction WHERE UsrAccountID_FK = '" & Replace(username, "'", "''") & "' and IsRestricted = 1", dtComputerInternetAccess.TableName)
            If dtAdvancedRestriction.Rows.Count > 0 Then
                bAdvanced = True
            End If

        Catch ex As Exception
            c.MessageShow_Error(ex.Message)

        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' The strKeyName parameter shadows the field that Load_hv sets to Common.gUserName; the
    ''' RegEnable and Disable_explorer paths use gUserName, so all branches hit the same hive only
    ''' when the caller passes Common.gUserName.
    ''' </summary>
    Public Sub Registry_Entry(ByVal ip_path As String, ByVal strKeyName As String)
        Dim HKU As RegistryKey, path As String, key As RegistryKey
        Load_hv()
        load_reg(ip_path, strKeyName)
        If bPathFound Then
            'User's Log-in
            HKU = Registry.Users
            'Program Access Registry Keys
            If bProgramAccess = True Then
                ' The DisallowRun subkey's existence gates both calls: if it is missing, key is
                ' Nothing and neither the value nor the subkey is removed.
                path = strKeyName & "\software\Microsoft\Windows\CurrentVersion\Policies\explorer"
                key = HKU.OpenSubKey(path + "\DisallowRun", True)
                DeleteRegistryValue(path, HKU, key, bProgramAccess, "DisallowRun")
                DeleteRegistryEntry(path, HKU, key, bProgramAccess, "DisallowRun")
            End If
            'Computer and Internet Access Registry Keys
            If bComputerInternetAccess = True Then
                path = strKeyName & "\software\Microsoft\Windows\CurrentVersion\Internet Settings"

                ' The key is reopened before each call because DeleteRegistryValue closes the key
                ' it is given.
                key = HKU.OpenSubKey(path, True)
                DeleteRegistryValue(path, HKU, key, bComputerInternetAccess, "ProxyEnable")
                key = HKU.OpenSubKey(path, True)
                DeleteRegistryValue(path, HKU, key, bComputerInternetAccess, "ProxyServer")
                key = HKU.OpenSubKey(path, True)
                DeleteRegistryValue(path, HKU, key, bComputerInternetAccess, "ProxyOverride")

                ' The hive name is also passed as the Windows account name whose logon hours are
                ' reset.
                RemoveUserLoginRestrictions(strKeyName)
            End If
            'Advanced Restrictions
            If bAdvanced = True Then
                ' Each RegEnable writes 0 as a DWord, creating the key if absent, which turns the
                ' named policy off instead of deleting it.
                RegEnable("NoControlPanel", "\software\Microsoft\Windows\CurrentVersion\Policies\explorer")
                Disable_explorer("\software\Microsoft\Windows\CurrentVersion\Policies\explorer", True, Environment.ExpandEnvironmentVariables("%SystemDrive%") & "\Documents and Settings\" & strKeyName & "\NTUSER.DAT", Common.gUserName, 0, "NoDrives")
                RegEnable("NoRun", "\software\Microsoft\Windows\CurrentVersion\Policies\explorer")
                RegEnable("NoAddRemove", "\software\Microsoft\Windows\CurrentVersion\Policies\explorer")
                RegEnable("NoSetTaskbar", "\software\Microsoft\Windows\CurrentVersion\Policies\explorer")
                RegEnable("NoDispCPL", "\software\Microsoft\Windows\CurrentVersion\Policies\system")
                RegEnable("NoWindowsUpdate", "\software\Microsoft\Windows\CurrentVersion\Policies\explorer")
                RegEnable("DisableTaskMgr", "\software\Microsoft\Windows\CurrentVersion\Policies\system")

                ' DisableCMD lives under Software\Policies, not CurrentVersion\Policies like the
                ' others.
                RegEnable("DisableCMD", "\Software\Policies\Microsoft\Windows\System")
            End If
            'Lockout User Registry Keys
            If bLockoutUser = True Then
                path = strKeyName & "\software\Microsoft\Windows NT\CurrentVersion\Winlogon"

                ' As with DisallowRun, the Shell subkey's existence decides whether the Shell
                ' value and subkey are removed.
                key = HKU.OpenSubKey(path + "\Shell", True)
                DeleteRegistryValue(path, HKU, key, bLockoutUser, "Shell")
                DeleteRegistryEntry(path, HKU, key, bLockoutUser, "Shell")
            End If
            HKU.Close()
            ' HKU is closed before this unload.
            unload_reg(strKeyName, True)
        End If
    End Sub
    ''' <summary>
    ''' key only serves as an existence check: it is closed and the parent path reopened writable;
    ''' DeleteSubKey with False does not throw when the subkey is already gone.
    ''' </summary>
    Public Sub DeleteRegistryEntry(ByVal path As String, ByVal HKU As RegistryKey, ByVal key As RegistryKey, ByVal disable As Boolean, ByVal names As String)

        If key Is Nothing Then
            Return
        Else
            If disable = True Then
                key.Close()
                key = HKU.OpenSubKey(path, True)
                key.DeleteSubKey(names, False)
            End If
        End If
        key.Close()

    End Sub
    ''' <summary>
    ''' Same existence check as DeleteRegistryEntry; DeleteValue with False ignores a value that is
    ''' already missing.
    ''' </summary>
    Public Sub DeleteRegistryValue(ByVal path As String, ByVal HKU As RegistryKey, ByVal key As RegistryKey, ByVal disable As Boolean, ByVal names As String)

        If key Is Nothing Then
            Return
        Else
            If disable = True Then
                key.Close()
                key = HKU.OpenSubKey(path, True)
                key.DeleteValue(names, False)
            End If
        End If
        key.Close()
    End Sub
    ''' <summary>
    ''' Runs "net user &lt;name&gt; /times:All" hidden; output is read to the end before WaitForExit
    ''' so a full output pipe cannot block the child process.
    ''' </summary>
    Public Sub RemoveUserLoginRestrictions(ByVal strUserName As String)
        Try
            Dim p As Process
            Dim AT As Integer, BAT_LOCATION As String
            BAT_LOCATION = Application.StartupPath & "\NetUser.bat"

            p = New Process

            '===== CREATE PROCESS INFO
            p.StartInfo.FileName = "net.exe"
            ' The name is quoted so a name containing spaces reaches net.exe as one argument.
            p.StartInfo.Arguments = "user """ & strUserName & """ /times:All"
            p.StartInfo.UseShellExecute = False
            p.StartInfo.RedirectStandardOutput = True
            p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden

            '===== START PROCESS
            p.Start()

            '===== READ ALL THE RESULT OF THE PROCESS
            Console.WriteLine(p.StandardOutput.ReadToEnd)

            '===== WAIT PROCESS TO FINISH
            p.WaitForExit()

            ' Any positive exit code from net.exe is reported in a message box rather than thrown.
            If p.ExitCode > 0 Then
                AT = 1
                If p.HasExited = False Then p.Kill()
                System.Windows.Forms.MessageBox.Show("Failed to update the login hours for the user:" & strUserName & "...", strUserName & "Status", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Else
                AT = 0
            End If
            p.Dispose()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Example: RegEnable("NoRun", "\software\...\explorer") with strKeyName "bob" writes NoRun = 0
    ''' under HKEY_USERS\bob\software\...\explorer.
    ''' </summary>
    Private Sub RegEnable(ByVal strRegName As String, ByVal strRegKeyPath As String)
        EnableAdvanced(strKeyName & strRegKeyPath, True, strRegName)
    End Sub

    Private Sub EnableAdvanced(ByVal path As String, ByVal disable As Boolean, ByVal names As String)
        Dim regKey As RegistryKey, HKU As RegistryKey
        HKU = Registry.Users

        regKey = HKU.CreateSubKey(path)


        If disable = True Then regKey.SetValue(names, 0, RegistryValueKind.DWord)
        regKey.Close()


    End Sub
    ''' <summary>
    ''' Prefixes path with the strKeyName argument, not the field; any exception is shown in a
    ''' message box instead of propagating.
    ''' </summary>
    Private Sub Disable_explorer(ByVal path As String, ByVal disable As Boolean, ByVal ip_path As String, ByVal strKeyName As String, ByVal value As Integer, ByVal names As String)
        Try
            Dim regKey As RegistryKey, HKU As RegistryKey

            HKU = Registry.Users


            path = strKeyName & path
            regKey = HKU.CreateSubKey(path)

            If disable = True Then regKey.SetValue(names, value, RegistryValueKind.DWord)
            regKey.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
      
    End Sub
    ''' <summary>
    ''' ProcessName has no ".exe" extension and is lowercased before an exact compare; the first
    ''' match returns True.
    ''' </summary>
    Private Function IsFileBusy() As Boolean

        Dim ProcessCol() As Process
        ProcessCol = Process.GetProcesses()


        Dim strClienttech As String, strCSSTech As String, strCSSWebFilter As String
        strClienttech = "peltetroclient"
        strCSSTech = "peltetro"
        strCSSWebFilter = "csswebfiltering"

        For Each PM As Process In ProcessCol

            Try
                If (PM.ProcessName.ToLower.Equals(strClienttech) OrElse PM.ProcessName.ToLower.Equals(strCSSTech) OrElse PM.ProcessName.ToLower.Equals(strCSSWebFilter)) Then                     
                    Return True
                End If
            Catch ex As InvalidOperationException
                ' The process has ended since the list was taken: it is skipped.
            End Try
        Next

        Return False

    End Function
    ''' <summary>
    ''' Kills every process whose lowercased name equals one of the same three names checked by
    ''' IsFileBusy.
    ''' </summary>
    Public Sub TerminateProcess()

        Dim strMessage As String = ""
        Dim ProcessCol() As Process
        ProcessCol = Process.GetProcesses(Environment.MachineName)
        Dim strClienttech As String, strCSSTech As String, strCSSWebFilter As String
        strClienttech = "peltetroclient"
        strCSSTech = "peltetro"
        strCSSWebFilter = "csswebfiltering"

        Dim bTerminate As Boolean = False
        For Each PM As Process In ProcessCol
            Try
                If (PM.ProcessName.ToLower.Equals(strClienttech) Or PM.ProcessName.ToLower.Equals(strCSSTech) Or PM.ProcessName.ToLower.Equals(strCSSWebFilter)) Then
                    bTerminate = True
                    ' Kill throws if a process cannot be ended, and that stops the loop.
                    PM.Kill()
                End If
            Catch ex As InvalidOperationException
                ' The process has ended since the list was taken: it is skipped.
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Needs write access to HKLM: the whole SOFTWARE\srv tree is deleted when present.
    ''' </summary>
    Private Sub pbxOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxOK.Click
        Dim UninstallerCmdArg As String

        Dim HKLM As RegistryKey, key As RegistryKey, keySrv As RegistryKey
        HKLM = Registry.LocalMachine
        key = HKLM.OpenSubKey("SOFTWARE", True)

        If Not key Is Nothing Then
            keySrv = key.OpenSubKey("srv", True)
            If Not keySrv Is Nothing Then
                key.DeleteSubKeyTree("srv")
            End If

        End If
        ' MsiExec /X with a product code asks Windows Installer to remove that installed package.
        UninstallerCmdArg = Environment.ExpandEnvironmentVariables("%windir%\system32") & "\MsiExec.exe /X{81D6650E-6B5C-4E6A-AE69-FE5CAA7360BB}"
        
        Dim fnote As New FileInfo(Application.StartupPath & "\Uninstall.bat")
        ' The command is written only when Uninstall.bat already exists; StreamWriter then
        ' replaces its contents.
        If fnote.Exists Then


            Dim sw As New StreamWriter(Application.StartupPath & "\Uninstall.bat")
            sw.Write(UninstallerCmdArg)
            sw.Close()
            ' Shell starts the batch hidden and does not wait, so it keeps running after End
            ' closes this application.
            Shell(Application.StartupPath & "\Uninstall.bat", AppWinStyle.Hide)
            sw.Dispose()
        End If

        End

    End Sub
    Private Sub pbxOK_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pbxOK.Paint
    End Sub
    Private Sub pbxOK_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pbxOK.MouseLeave
    End Sub
    Private Sub pbxOK_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pbxOK.MouseEnter
    End Sub
    Private Sub frmUninstall_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'When user press Enter in the keyboard it will automatically invoke the pbxOK_Click event handler
        If e.KeyChar = ControlChars.Cr Then
            pbxOK_Click(sender, e)
        End If
    End Sub
End Class

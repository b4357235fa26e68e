Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Runs the built uninstaller as the README starts it, on the tests' display, and answers its
''' windows with xdotool.
''' </summary>
Public Class UninstallerRunTests
    Private Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>A new folder holding the uninstaller and the Uninstall.bat that the installer leaves.</summary>
    Private Shared Function Install() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        For Each name As String In Directory.GetFiles(Bin, "*.dll").Concat({"HMSUninstaller.exe", "HMSUninstaller.exe.config", "Uninstall.bat"})
            File.Copy(Path.Combine(Bin, name), Path.Combine(dir, Path.GetFileName(name)))
        Next
        File.WriteAllText(Path.Combine(dir, "Uninstall.bat"), "REM left by the installer")
        Registry.LocalMachine.CreateSubKey("SOFTWARE\srv").Close()
        Return dir
    End Function

    Private Shared Function Start(ByVal file As String, ByVal arguments As String) As Process
        Dim info As New ProcessStartInfo(file, arguments) With {.UseShellExecute = False}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' Waits for the next window with the uninstaller's title and presses keys on it. xdotool
    ''' stops on an X error when a window that the uninstaller closes vanishes while it
    ''' searches; it is then run again.
    ''' </summary>
    Private Shared Sub Answer(ByVal ParamArray keys As String())
        For attempt As Integer = 1 To 3
            Using xdotool As Process = Start("xdotool", "search --sync --onlyvisible --name ""^Uninstall Hotel Management System$"" windowfocus --sync %1 sleep 0.5 key " & String.Join(" ", keys))
                Assert.True(xdotool.WaitForExit(30000))
                If xdotool.ExitCode = 0 Then Return
            End Using
        Next
        Assert.True(False, "xdotool could not answer the uninstaller")
    End Sub

    ''' <summary>Waits for the uninstaller to end, and ends it if it does not.</summary>
    Private Shared Function Ended(ByVal app As Process) As Boolean
        If app.WaitForExit(30000) Then Return True
        app.Kill()
        Return False
    End Function

    <Fact>
    Public Sub YesYesOkEndsTheProductRemovesItsKeyAndWritesTheUninstallCommand()
        Dim dir As String = Install()
        File.Copy("/bin/sleep", Path.Combine(dir, "peltetro"))
        Using product As Process = Start(Path.Combine(dir, "peltetro"), "600"), app As Process = Start("mono", Path.Combine(dir, "HMSUninstaller.exe"))
            Answer("Return")
            Answer("Return")
            Answer("Return")
            Assert.True(Ended(app))
            Assert.True(product.HasExited)
        End Using
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\srv"))
        Assert.Contains("\MsiExec.exe /X{81D6650E-6B5C-4E6A-AE69-FE5CAA7360BB}", File.ReadAllText(Path.Combine(dir, "Uninstall.bat")))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub NoToTheConfirmationEndsAndChangesNothing()
        Dim dir As String = Install()
        Using app As Process = Start("mono", Path.Combine(dir, "HMSUninstaller.exe"))
            Answer("Tab", "Return")
            Assert.True(Ended(app))
        End Using
        Assert.NotNull(Registry.LocalMachine.OpenSubKey("SOFTWARE\srv"))
        Assert.Equal("REM left by the installer", File.ReadAllText(Path.Combine(dir, "Uninstall.bat")))
        Directory.Delete(dir, True)
    End Sub
End Class

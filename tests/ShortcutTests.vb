Imports System.IO
Imports Xunit

Public Class ShortcutTests

    ' Runs the built program as a user would, from a folder of its own, and reads the shortcut it leaves.
    <Fact>
    Public Sub PutsAShortcutOnTheDesktopToTheProgramFileBesideIt()
        ' Each run gets a fresh temporary folder, so no shortcut from an earlier run can satisfy
        ' the assertions.
        Dim scratch = Directory.CreateTempSubdirectory().FullName
        ' The folder name holds a space, so the run covers a working path with one.
        Dim folder = Directory.CreateDirectory(Path.Combine(scratch, "my folder")).FullName
        Dim home = Directory.CreateDirectory(Path.Combine(scratch, "home")).FullName
        File.Copy(Path.Combine(AppContext.BaseDirectory, "ConsoleApplication1.exe"), Path.Combine(folder, "ConsoleApplication1.exe"))
        Dim start As New ProcessStartInfo("mono", "ConsoleApplication1.exe") With {.WorkingDirectory = folder}
        start.Environment("MONO_IOMAP") = "all"
        ' Pointing HOME here places the desktop folder the program finds inside the scratch tree,
        ' where the assertion reads it.
        start.Environment("HOME") = home
        Using program = Process.Start(start)
            program.WaitForExit()
            Assert.Equal(0, program.ExitCode)
        End Using

        ' These expected lines follow the order in which WshShortcut.Save writes them.
        Assert.Equal({"TargetPath=" & folder & "\mirc.exe", "Arguments=", "WorkingDirectory=" & folder,
                      "IconLocation=" & folder & "\mirc.exe, 0", "Description=Démarrer le script Witix",
                      "HotKey=", "WindowStyle=4"},
                     File.ReadAllLines(Path.Combine(home, "Desktop", "mIRC.lnk")))
        ' Recursive delete removes the copied program and the shortcut too.
        Directory.Delete(scratch, True)
    End Sub
End Class

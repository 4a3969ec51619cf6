''' <summary>
''' Creates a desktop shortcut mIRC.lnk that starts mirc.exe from the program's own folder, using
''' the late-bound WScript.Shell object.
''' </summary>
Module Module1
    Dim WSHShell, DesktopPath, Shortcut

    Sub Main()
        WSHShell = CreateObject("WScript.Shell")
        DesktopPath = WSHShell.SpecialFolders("Desktop")
        ' Nothing reaches the disk until Save below writes the configured shortcut.
        Shortcut = WSHShell.CreateShortcut(DesktopPath & "\mIRC.lnk")
        With Shortcut
            .TargetPath = WSHShell.ExpandEnvironmentStrings(My.Application.Info.DirectoryPath + "\mirc.exe")
            .Arguments = ""
            .WorkingDirectory = WSHShell.ExpandEnvironmentStrings(My.Application.Info.DirectoryPath)
            ' The ", 0" suffix picks the first icon in mirc.exe.
            .IconLocation = WSHShell.ExpandEnvironmentStrings(My.Application.Info.DirectoryPath + "\mirc.exe, 0")
            .Description = "Démarrer le script Witix"
            .HotKey = ""
            .WindowStyle = 4
        End With
        Shortcut.Save()
    End Sub

End Module

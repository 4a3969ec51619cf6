' Stand-in for Windows Script Host's WScript.Shell object, which this machine lacks (there is no COM):
' CreateObject("WScript.Shell") makes this class by its ProgId. It holds only what Module1 calls, and
' its shortcut is a plain-text file of Name=Value lines, not the binary .lnk format.
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell

    ' The local folder of that name, made where it is missing, as Windows always has it.
    Public Function SpecialFolders(ByVal name As String) As String
        Dim folder = DirectCast([Enum].Parse(GetType(Environment.SpecialFolder), name), Environment.SpecialFolder)
        Return IO.Directory.CreateDirectory(Environment.GetFolderPath(folder, Environment.SpecialFolderOption.DoNotVerify)).FullName
    End Function

    Public Function ExpandEnvironmentStrings(ByVal text As String) As String
        Return Environment.ExpandEnvironmentVariables(text)
    End Function

    Public Function CreateShortcut(ByVal path As String) As WshShortcut
        Return New WshShortcut(path)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly path As String
    Public Property TargetPath As String
    Public Property Arguments As String
    Public Property WorkingDirectory As String
    Public Property IconLocation As String
    Public Property Description As String
    Public Property HotKey As String
    Public Property WindowStyle As Integer

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    ' Writes the file at its path, one Name=Value line a property, values as set.
    Public Sub Save()
        IO.File.WriteAllLines(path, {"TargetPath=" & TargetPath, "Arguments=" & Arguments,
            "WorkingDirectory=" & WorkingDirectory, "IconLocation=" & IconLocation,
            "Description=" & Description, "HotKey=" & HotKey, "WindowStyle=" & WindowStyle})
    End Sub
End Class

' Puts a shortcut on the user's desktop, named after the assembly, that points to the executable
' of the same name in the application's folder, using the Windows Script Host COM library.
Namespace fenroria
Module Moduleshortcut

    Sub creashortc(ByVal number As String)
        Try

            Dim aApp As String = ""
            aApp = My.Application.Info.DirectoryPath

            Dim aDtp As String = ""
            aDtp = My.Computer.FileSystem.SpecialDirectories.Desktop

            Dim WshShell As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShellClass
            Dim MyShortcut As IWshRuntimeLibrary.IWshShortcut

            ' CreateShortcut only builds the shortcut in memory, and nothing reaches disk until
            ' Save runs.
            MyShortcut = WshShell.CreateShortcut(System.IO.Path.Combine(aDtp, My.Application.Info.AssemblyName & ".lnk"))

            MyShortcut.Arguments = ""
            MyShortcut.Description = ""
            MyShortcut.IconLocation = ""
            MyShortcut.RelativePath = "" 'Not important in this case
            MyShortcut.TargetPath = System.IO.Path.Combine(aApp, My.Application.Info.AssemblyName & ".exe")
            MyShortcut.WorkingDirectory = ""
            MyShortcut.Save()
        Catch ex As Exception
            ' Any failure, such as a COM or file error, is shown in a message box instead of being
            ' passed to the caller.
            MsgBox(ex.Message + ex.TargetSite.ToString, , " Selvalin.org")

        End Try


    End Sub

End Module
End Namespace

''' <summary>
''' Installs a packed application folder, found under the current working directory, into
''' C:\CollectorAssistant and then adds a desktop shortcut to it. The button handler checks that the
''' source folder exists and the target does not, creates the target, shows a prompt, copies the
''' whole tree and then calls CreateShortcut. Any exception along the way shows a failure message
''' and closes the form.
''' </summary>
Public Class CAUnPack
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The trimmed and re-added backslash leaves exactly one separator, so folder names can
            ' be appended directly.
            Dim Path = System.IO.Directory.GetCurrentDirectory.TrimEnd("\"c) & "\"

            UltraButton1.Visible = False
            If System.IO.Directory.Exists(Path & "CollectorAssistantCAPackGo") Then

                If System.IO.Directory.Exists("C:\CollectorAssistant") Then
                    MsgBox("Target computer already contains a folder c:\CollectorAssistant, the Unpack facility will not overwrite an existing installation. If you want to replace the current installation, you must furst manually delete the folder c:\CollectorAssistant!")
                    Me.Close()
                    Exit Sub
                End If

                ' Creating the target before the copy means a second run stops at the existence
                ' check above.
                System.IO.Directory.CreateDirectory("C:\CollectorAssistant")
                Dim MsgButton = MsgBox("Click on OK to begin the unpack installation - the installation may take 5-10 minutes after which a message will appear. Do not interrupt the installation process.")
                If MsgButton = MsgBoxResult.Ok Then
                    ' Any copy error jumps to the Catch block, so the shortcut is then not
                    ' created.
                    FileIO.FileSystem.CopyDirectory(Path & "CollectorAssistantCAPackGo", "C:\CollectorAssistant")
                    CreateShortcut()
                End If
            Else
                MsgBox("Cannot find packed installation folder!")
                Me.Close()
                Exit Sub
            End If

            Me.Cursor = Cursors.Default
            MsgBox("Installation Complete!")

            Me.Close()

        Catch ex As Exception
            MsgBox("Installation was not successful!")
            Me.Close()
        End Try

    End Sub
    Sub CreateShortcut()
        Dim WshShell As New IWshRuntimeLibrary.WshShellClass
        Dim path As String
        path = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim MyShortcut As IWshRuntimeLibrary.IWshShortcut
        ' The shortcut's paths must match the fixed target folder used by the copy.
        MyShortcut = WshShell.CreateShortcut(path & "\Collectors Assistant V8.lnk")
        MyShortcut.TargetPath = "C:\CollectorAssistant\CollectAsst8.exe"
        MyShortcut.WorkingDirectory = "C:\CollectorAssistant"
        MyShortcut.IconLocation = "C:\CollectorAssistant\CollectAsstV8.ico"
        MyShortcut.Save()

    End Sub
End Class

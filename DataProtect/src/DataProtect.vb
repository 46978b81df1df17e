''' <summary>
''' Backs up, moves and restores the application's data on a form that inherits
''' DisplayWin.DisplayWin. The host sets the main, data and group folder properties, and the option
''' set then picks a mode. UBSelectFolder_Click turns the user's choice into a path in ULFolder and
''' enables UBStartBack, and UBStartBack_Click runs the copy for that mode. Mode 1 copies the whole
''' main folder and the unpack files to another drive, mode 2 restores one .cl8 file into the group
''' folder and raises UpdateGroups, and other modes copy the data, Video and Combos folders.
''' Changing the mode or finishing a run clears the path and disables the start button, so a
''' selection must come before each start.
''' </summary>
Public Class DataProtect

   Inherits DisplayWin.DisplayWin

   ''' <summary>
   ''' Root the copies start from. It is joined to "MyData\", "PackGo", "Video" and "Combos" with no
   ''' separator, so "C:\CA\" gives "C:\CA\Video".
   ''' </summary>
   Public Property GblMainDirectory() As String
      Get
         Return MyGblMainDirectory
      End Get
      Set(ByVal value As String)
         MyGblMainDirectory = value
      End Set
   End Property
   Private MyGblMainDirectory As String

   ''' <summary>
   ''' User data folder that a backup copies whole. A restore joins it directly with GroupFolder,
   ''' and its last folder name becomes the backup subfolder.
   ''' </summary>
   Public Property GblDataDirectory() As String
      Get
         Return MyGblDataDirectory
      End Get
      Set(ByVal value As String)
         MyGblDataDirectory = value
      End Set
   End Property
   Private MyGblDataDirectory As String

   ''' <summary>
   ''' Subfolder that a single file is restored into; the restore file dialog opens in the folder of
   ''' the same name under the main folder's MyData.
   ''' </summary>
   Public Property GroupFolder() As String
      Get
         Return MyGroupFolder
      End Get
      Set(ByVal value As String)
         MyGroupFolder = value
      End Set
   End Property
   Private MyGroupFolder As String


   ''' <summary>
   ''' Raised only after a single-file restore copies without error. It carries the full path of the
   ''' source file, not the restored copy.
   ''' </summary>
   Public Event UpdateGroups(ByVal AddedFileName As String)

   Private Sub UBSelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBSelectFolder.Click

      ' Select the folder in which to place the backup

      Dim MyOptionIndex As Integer

      Try
         ' Index 2 restores a single file, so it needs a file picker; every other mode picks a
         ' folder.
         MyOptionIndex = UltraOptionSet1.CheckedIndex
         If MyOptionIndex = 2 Then
            OpenFileDialog.InitialDirectory = GblMainDirectory & "MyData\" & MyGroupFolder & "\"
            OpenFileDialog.FileName = "*.cl8"
            If OpenFileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
               Exit Sub
            End If
            ULFolder.Text = OpenFileDialog.FileName
            UBStartBack.Enabled = True
         Else
            ' The dialog result is not checked, so the length tests below act on whatever
            ' SelectedPath holds afterwards.
            FolderBrowser.ShowDialog()
            Select Case UltraOptionSet1.CheckedIndex
               Case 1

                  ' Pack n Go only uses the drive part, so any folder picked on a drive stands for
                  ' that drive; a path of two characters or fewer is rejected.
                  If Len(FolderBrowser.SelectedPath) > 2 Then
                     ' Only a leading C is refused as the local disk; a destination on the same
                     ' drive as the source is caught later in UBStartBack_Click.
                     If UCase(Mid(FolderBrowser.SelectedPath, 1, 1)) = "C" Then
                        MsgBox("Invalid destination, you may not copy to the main hard drive, please select a USB memory stick, network drive or similar device!")
                        Exit Sub
                     Else
                        ' Keeps the drive letter and colon, so picking "E:\Stuff" gives
                        ' "E:\CollectorAssistant".
                        ULFolder.Text = Mid(FolderBrowser.SelectedPath, 1, 2) & "\CollectorAssistant"
                        UBStartBack.Enabled = True
                     End If
                  Else
                     MsgBox("Invalid destination, please select again")
                     UBStartBack.Enabled = False
                     Exit Sub
                  End If
               Case 2
                  ULFolder.Text = FolderBrowser.SelectedPath
               Case Else
                  If Len(FolderBrowser.SelectedPath) > 2 Then
                     ' A path ending in "\" is a drive root such as "E:\", which becomes
                     ' "E:\CABack". The 3-character root test in UBStartBack_Click would otherwise
                     ' refuse it.
                     If UCase(Mid(Trim(FolderBrowser.SelectedPath), Len(Trim(FolderBrowser.SelectedPath)), 1)) = "\" Then 'If at the root of a drive
                        'Create a directory called CABack in the root of the drive when a drive is selected
                        ULFolder.Text = Trim(FolderBrowser.SelectedPath) & "CABack"
                     Else
                        ULFolder.Text = FolderBrowser.SelectedPath
                     End If
                     UBStartBack.Enabled = True
                  Else
                     MsgBox("Invalid destination, please select again")
                     UBStartBack.Enabled = False
                     Exit Sub
                  End If
            End Select
         End If
      Catch ex As Exception
         ' Any failure leaves the start button off, so a half-set path cannot be run.
         UBStartBack.Enabled = False
      End Try

   End Sub

   ''' <summary>
   ''' Runs the copy for the selected mode using the path that UBSelectFolder_Click left in
   ''' ULFolder; the button is only enabled once that path is set.
   ''' </summary>
   Private Sub UBStartBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UBStartBack.Click

      Dim MyDestPath As String
      Dim DestDrive As String
      Dim MySourcePath As String
      Dim index As Integer
      Dim SubLength As Integer
      Dim Startn As Integer
      Dim n As Integer
      Dim TempString As String


      MyDestPath = Trim(ULFolder.Text)
      ' Drive root of the destination, e.g. "E:\" from "E:\CollectorAssistant". The Pack n Go
      ' support files are written there, beside the copied folder.
      DestDrive = UCase(Mid(MyDestPath, 1, 1)) & ":\"

      '/****************************************************************************
      '                            Pack n go
      '*****************************************************************************/

      MySourcePath = GblMainDirectory

      Select Case UltraOptionSet1.CheckedIndex

         Case 1

      '/****************************************************************************
      '                            Pack n go, Source File To Dest Device ..
      '*****************************************************************************/
            Try
               ' Joined without a separator, so "E:\CollectorAssistant" becomes
               ' "E:\CollectorAssistantCAPackGo\"; the existence check below uses that same name.
               MyDestPath = ULFolder.Text & "CAPackGo\"
               'Check that the are not trying to copy from C: to C: by mistake
               If UCase(Mid(MyDestPath, 1, 1)) = UCase(Mid(MySourcePath, 1, 1)) Then
                  MsgBox("You cannot move the data to your current computer, please select a flash drive or USB memory stick!")
                  Exit Sub
               End If
               ' Refusing an existing folder keeps CopyDirectory from merging into an older Pack n
               ' Go.
               If My.Computer.FileSystem.DirectoryExists(MyDestPath) Then
                  MsgBox("Specified Destination already contains a Pack n Go folder, Pack n Go will not overwrite a pre-existing folder, please provide empty media or delete the existing Pack n Go!")
                  Exit Sub
               End If
               MsgBox("When you click on OK, the Pack n Go will begin. It will take 5-10 minutes, do not interrupt!")
               ' ThrowException turns a cancel in the copy dialog into an exception, which the
               ' handler below reports.
               My.Computer.FileSystem.CopyDirectory(MySourcePath, MyDestPath, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)
               ' The five unpack files go to the drive root and overwrite earlier copies. A
               ' missing file throws and is reported as incomplete, although the data folder has
               ' already been copied.
               My.Computer.FileSystem.CopyFile(MySourcePath & "PackGo" & "\CAUnPack.exe", DestDrive & "CAUnPack.exe", True)
               My.Computer.FileSystem.CopyFile(MySourcePath & "PackGo" & "\Infragistics2.Shared.v9.1.dll", DestDrive & "Infragistics2.Shared.v9.1.dll", True)
               My.Computer.FileSystem.CopyFile(MySourcePath & "PackGo" & "\Infragistics2.Win.Misc.v9.1.dll", DestDrive & "Infragistics2.Win.Misc.v9.1.dll", True)
               My.Computer.FileSystem.CopyFile(MySourcePath & "PackGo" & "\Infragistics2.Win.v9.1.dll", DestDrive & "Infragistics2.Win.v9.1.dll", True)
               My.Computer.FileSystem.CopyFile(MySourcePath & "PackGo" & "\Interop.IWshRuntimeLibrary.dll", DestDrive & "Interop.IWshRuntimeLibrary.dll", True)

               UPBFiles.Visible = False
               MsgBox("Pack n Go Successful")
            Catch ex As Exception
               MsgBox("Pack n Go Incomplete: " & ex.Message)
            End Try


         Case 2

            '/****************************************************************************
            '                          Restore a single file 
            '*****************************************************************************/


            ' Restore a single file

            Dim FileName As String

            ' Reused first to build the file name, then for the destination path.
            MyDestPath = ""
            ' Keeps only the text after the last "\" or "/", e.g. "E:\Back\Coins\set.cl8" gives
            ' "set.cl8".
            For index = 1 To Len(ULFolder.Text)
               If Not Mid(ULFolder.Text, index, 1) Like "[\/]" Then
                  MyDestPath = MyDestPath & Mid(ULFolder.Text, index, 1)
               Else
                  'initialize the string and start from the beginning
                  MyDestPath = ""
               End If
            Next index

            MySourcePath = ULFolder.Text
            ' The restored file keeps its name and goes into the group folder. For example, data
            ' directory "D:\Data\" and group "Coins" give "D:\Data\Coins\set.cl8".
            MyDestPath = MyGblDataDirectory & MyGroupFolder & "\" & MyDestPath
            ' Picking the file that is already in the group folder would copy it onto itself, so
            ' the restore is refused.
            If MySourcePath <> MyDestPath Then
               Try
                  ' With no overwrite flag, an existing file makes CopyFile throw instead of
                  ' replacing it.
                  My.Computer.FileSystem.CopyFile(ULFolder.Text, MyDestPath)
                  RaiseEvent UpdateGroups(ULFolder.Text)
               Catch ex As Exception
                  ' The catch tells an existing destination apart from other failures by checking
                  ' for the file afterwards.
                  If My.Computer.FileSystem.FileExists(MyDestPath) Then
                     MsgBox("File already exists, cannot restore the file, delete the older version first, before attempting a restore!")
                  Else
                     MsgBox("Cannot restore the file: " & ex.Message)
                  End If
               End Try
            Else
               MsgBox("Source and Destination are the same - cannot copy the file")
            End If

         ' Index 0 and index 3 both run this branch, copying from the data and main folders to
         ' MyDestPath.
         Case Else

            '/****************************************************************************
            '                Backup or restore selected folder
            '*****************************************************************************/

            Try


               ' The bar moves in steps of roughly a third as each of the three folders is copied.
               UPBFiles.Value = 10
               UPBFiles.Visible = True
               UPBFiles.Refresh()

               ' Rejects bare roots such as "E:\" (3 characters); a root picked in the dialog
               ' already has "CABack" appended.
               If Len(MyDestPath) <= 3 Then
                  MsgBox("Backups to the root of a drive are not allowed, please select an existing folder or click on Make New Folder if needed!")
                  UPBFiles.Visible = False
                  Exit Sub
               End If

               ' A Video folder marks an earlier backup in this destination.
               If My.Computer.FileSystem.DirectoryExists(MyDestPath & "\Video") Then
                  MsgBox("Backups will not overwrite an existing backup, please make a new folder for this backup!")
                  UPBFiles.Visible = False
                  Exit Sub
               End If

               'Append User folder after the backup folder and before the files and folders to be stored
               TempString = ""
               Startn = 1
               ' The loop stops one character short, so a trailing "\" is skipped and the text
               ' after the last "\" remains. For example, "D:\CA\User1\" gives "User1".
               SubLength = Len(GblDataDirectory) - 1
               For n = Startn To SubLength
                  If Mid(GblDataDirectory, n, 1) = "\" Then

                     TempString = ""
                  Else
                     TempString = TempString & Mid(GblDataDirectory, n, 1)
                  End If
               Next
               ' Empty when nothing stands between the last "\" and the final character, for
               ' example when the data directory is a single "\"; the backup stops.
               If TempString = "" Then
                  MsgBox("Invalid User Directory, backup cancelled")
                  UPBFiles.Visible = False
                  Exit Sub
               End If
               ' Data, Video and Combos are copied in turn. A failure in a later copy leaves the
               ' earlier copies in place and reports only Backup Failed.
               My.Computer.FileSystem.CopyDirectory(GblDataDirectory, MyDestPath & "\" & TempString)
               UPBFiles.Value = 33
               UPBFiles.Refresh()
               My.Computer.FileSystem.CopyDirectory(MySourcePath & "Video", MyDestPath & "\Video")
               UPBFiles.Value = 67
               UPBFiles.Refresh()
               My.Computer.FileSystem.CopyDirectory(MySourcePath & "Combos", MyDestPath & "\Combos")
               UPBFiles.Value = 100


               UPBFiles.Visible = False
               MsgBox("Backup Successful")
            Catch ex As Exception
               UPBFiles.Visible = False
               MsgBox("Backup Failed")
            End Try

      End Select
      ' Reached after every mode, whether the copy worked or failed, so each run needs a new
      ' selection. The Exit Sub returns above skip this reset.
      ULFolder.Text = ""
      UBStartBack.Enabled = False

   End Sub


   ''' <summary>
   ''' Sets the button captions for the chosen mode. Index 3 has its own captions, but
   ''' UBStartBack_Click runs the backup code for it.
   ''' </summary>
   Private Sub UltraOptionSet1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraOptionSet1.ValueChanged

      Select Case UltraOptionSet1.CheckedIndex
         Case 1
            UBStartBack.Text = "Start copy of files required for move to another computer"
            UBSelectFolder.Text = "Select drive on which to place the files"
         Case 2
            UBStartBack.Text = "Restore selected file"
            UBSelectFolder.Text = "Select the file to restore"
         Case 3
            UBStartBack.Text = "Start load of files from another computer"
            UBSelectFolder.Text = "Select drive from which to load the files"
         Case Else
            UBStartBack.Text = "Start Backup"
            UBSelectFolder.Text = "Select folder in which to place the backup"
      End Select
      ' Clearing the path stops a path chosen for one mode, such as a .cl8 file, from being used
      ' by another.
      ULFolder.Text = ""
      UBStartBack.Enabled = False

   End Sub

End Class

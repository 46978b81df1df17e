<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataProtect
   Inherits DisplayWin.DisplayWin

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
      Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
      Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
      Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
      Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
      Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
      Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
      Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
      Me.FolderBrowser = New System.Windows.Forms.FolderBrowserDialog
      Me.UBSelectFolder = New Infragistics.Win.Misc.UltraButton
      Me.ULFolder = New Infragistics.Win.Misc.UltraLabel
      Me.UBStartBack = New Infragistics.Win.Misc.UltraButton
      Me.UltraOptionSet1 = New Infragistics.Win.UltraWinEditors.UltraOptionSet
      Me.UPBFiles = New Infragistics.Win.UltraWinProgressBar.UltraProgressBar
      Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
      CType(Me.UltraOptionSet1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'FolderBrowser
      '
      '
      'UBSelectFolder
      '
      Appearance1.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.UBSelectFolder.Appearance = Appearance1
      Me.UBSelectFolder.Location = New System.Drawing.Point(136, 140)
      Me.UBSelectFolder.Name = "UBSelectFolder"
      Me.UBSelectFolder.Size = New System.Drawing.Size(378, 28)
      Me.UBSelectFolder.TabIndex = 0
      Me.UBSelectFolder.Text = "Select the folder in which to place the backup"
      '
      'ULFolder
      '
      Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
      Me.ULFolder.Appearance = Appearance7
      Me.ULFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ULFolder.Location = New System.Drawing.Point(136, 174)
      Me.ULFolder.Name = "ULFolder"
      Me.ULFolder.Size = New System.Drawing.Size(378, 33)
      Me.ULFolder.TabIndex = 1
      '
      'UBStartBack
      '
      Appearance3.BackColor = System.Drawing.SystemColors.ButtonFace
      Me.UBStartBack.Appearance = Appearance3
      Me.UBStartBack.Enabled = False
      Me.UBStartBack.Location = New System.Drawing.Point(136, 213)
      Me.UBStartBack.Name = "UBStartBack"
      Me.UBStartBack.Size = New System.Drawing.Size(378, 27)
      Me.UBStartBack.TabIndex = 2
      Me.UBStartBack.Text = "Start Backup"
      '
      'UltraOptionSet1
      '
      Me.UltraOptionSet1.BorderStyle = Infragistics.Win.UIElementBorderStyle.Dotted
      Me.UltraOptionSet1.CheckedIndex = 0
      Appearance4.FontData.BoldAsString = "True"
      Appearance4.FontData.SizeInPoints = 10.0!
      Appearance4.ForeColor = System.Drawing.SystemColors.HighlightText
      Me.UltraOptionSet1.ItemAppearance = Appearance4
      ValueListItem4.DataValue = "Default Item"
      ValueListItem4.DisplayText = "Make a Backup (Copies all user data files to backup location)"
      ValueListItem5.DataValue = "ValueListItem1"
      ValueListItem5.DisplayText = "Prepare for move to a new computer (copies all needed files for setting up a new " & _
          "computer)"
      ValueListItem6.DataValue = "ValueListItem2"
      ValueListItem6.DisplayText = "Restore files from a backup  (Copies an individual file from a backup)"
      Me.UltraOptionSet1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6})
      Me.UltraOptionSet1.ItemSpacingVertical = 10
      Me.UltraOptionSet1.Location = New System.Drawing.Point(25, 17)
      Me.UltraOptionSet1.Name = "UltraOptionSet1"
      Me.UltraOptionSet1.Size = New System.Drawing.Size(614, 102)
      Me.UltraOptionSet1.TabIndex = 3
      Me.UltraOptionSet1.Text = "Make a Backup (Copies all user data files to backup location)"
      '
      'UPBFiles
      '
      Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
      Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
      Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.UPBFiles.Appearance = Appearance2
      Me.UPBFiles.BorderStyle = Infragistics.Win.UIElementBorderStyle.WindowsVista
      Me.UPBFiles.Location = New System.Drawing.Point(141, 257)
      Me.UPBFiles.Name = "UPBFiles"
      Me.UPBFiles.Size = New System.Drawing.Size(372, 27)
      Me.UPBFiles.Style = Infragistics.Win.UltraWinProgressBar.ProgressBarStyle.Continuous
      Me.UPBFiles.TabIndex = 4
      Me.UPBFiles.Text = "[Formatted]"
      Me.UPBFiles.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
      Me.UPBFiles.Visible = False
      '
      'OpenFileDialog
      '
      Me.OpenFileDialog.FileName = "OpenFileDialog1"
      '
      'DataProtect
      '
      Me.BackColor = System.Drawing.SystemColors.ActiveCaption
      Me.ClientSize = New System.Drawing.Size(672, 363)
      Me.Controls.Add(Me.UPBFiles)
      Me.Controls.Add(Me.UltraOptionSet1)
      Me.Controls.Add(Me.UBStartBack)
      Me.Controls.Add(Me.ULFolder)
      Me.Controls.Add(Me.UBSelectFolder)
      Me.Name = "DataProtect"
      Me.Text = "Backup and Restore"
      CType(Me.UltraOptionSet1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents FolderBrowser As System.Windows.Forms.FolderBrowserDialog
   Friend WithEvents UBSelectFolder As Infragistics.Win.Misc.UltraButton
   Friend WithEvents ULFolder As Infragistics.Win.Misc.UltraLabel
   Friend WithEvents UBStartBack As Infragistics.Win.Misc.UltraButton
   Friend WithEvents UltraOptionSet1 As Infragistics.Win.UltraWinEditors.UltraOptionSet
   Friend WithEvents UPBFiles As Infragistics.Win.UltraWinProgressBar.UltraProgressBar
   Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog

End Class

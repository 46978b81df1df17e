Partial Class WebHolder
    Inherits DisplayWin.DisplayWin

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ULCover As Infragistics.Win.Misc.UltraLabel

    Private Sub InitializeComponent()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.ULCover = New Infragistics.Win.Misc.UltraLabel
        Me.SuspendLayout()
        '
        'WebBrowser
        '
        Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(572, 546)
        Me.WebBrowser.TabIndex = 41
        Me.WebBrowser.Visible = False
        '
        'ULCover
        '
        Appearance19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance19.BackColor2 = System.Drawing.Color.Teal
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.ForeColor = System.Drawing.Color.White
        Appearance19.TextHAlignAsString = "Center"
        Appearance19.TextVAlignAsString = "Middle"
        Me.ULCover.Appearance = Appearance19
        Me.ULCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ULCover.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ULCover.Location = New System.Drawing.Point(0, 0)
        Me.ULCover.Name = "ULCover"
        Me.ULCover.Size = New System.Drawing.Size(572, 546)
        Me.ULCover.TabIndex = 42
        Me.ULCover.Text = "Update Monitor - click Run or Allow in response to all dialogs that appear. Close" & _
            " this window when update is completed."
        '
        'WebHolder
        '
        Me.ClientSize = New System.Drawing.Size(572, 546)
        Me.Controls.Add(Me.ULCover)
        Me.Controls.Add(Me.WebBrowser)
        Me.Name = "WebHolder"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser

#End Region

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHLGenerator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHLGenerator))
        Me.LabelPaths = New System.Windows.Forms.Label()
        Me.cmdAddPath = New System.Windows.Forms.Button()
        Me.cmdExcludePath = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.LabelFilter = New System.Windows.Forms.Label()
        Me.ComboBoxFilter = New System.Windows.Forms.ComboBox()
        Me.LabelOutput = New System.Windows.Forms.Label()
        Me.RadioButtonMSWord = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMSExcel = New System.Windows.Forms.RadioButton()
        Me.TextBoxStatus = New System.Windows.Forms.TextBox()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.LabelProcess = New System.Windows.Forms.Label()
        Me.TextBoxProcess = New System.Windows.Forms.TextBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.LabelCopyRight = New System.Windows.Forms.Label()
        Me.ListViewPaths = New System.Windows.Forms.ListView()
        Me.CmdInsertGreen = New System.Windows.Forms.Button()
        Me.cmdInsertRed = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButtonEnglish = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDeutsch = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxPathSeparated = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOnlyFilename = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelPaths
        '
        Me.LabelPaths.AutoSize = True
        Me.LabelPaths.Location = New System.Drawing.Point(12, 23)
        Me.LabelPaths.Name = "LabelPaths"
        Me.LabelPaths.Size = New System.Drawing.Size(34, 13)
        Me.LabelPaths.TabIndex = 0
        Me.LabelPaths.Text = "Paths"
        '
        'cmdAddPath
        '
        Me.cmdAddPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddPath.BackColor = System.Drawing.Color.GreenYellow
        Me.cmdAddPath.Location = New System.Drawing.Point(638, 23)
        Me.cmdAddPath.Name = "cmdAddPath"
        Me.cmdAddPath.Size = New System.Drawing.Size(34, 26)
        Me.cmdAddPath.TabIndex = 0
        Me.cmdAddPath.Text = "..."
        Me.cmdAddPath.UseVisualStyleBackColor = False
        '
        'cmdExcludePath
        '
        Me.cmdExcludePath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcludePath.BackColor = System.Drawing.Color.Tomato
        Me.cmdExcludePath.Location = New System.Drawing.Point(638, 55)
        Me.cmdExcludePath.Name = "cmdExcludePath"
        Me.cmdExcludePath.Size = New System.Drawing.Size(34, 26)
        Me.cmdExcludePath.TabIndex = 1
        Me.cmdExcludePath.Text = "..."
        Me.cmdExcludePath.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(629, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "-"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(638, 151)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(34, 26)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "Del"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'LabelFilter
        '
        Me.LabelFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelFilter.AutoSize = True
        Me.LabelFilter.Location = New System.Drawing.Point(12, 206)
        Me.LabelFilter.Name = "LabelFilter"
        Me.LabelFilter.Size = New System.Drawing.Size(29, 13)
        Me.LabelFilter.TabIndex = 14
        Me.LabelFilter.Text = "Filter"
        '
        'ComboBoxFilter
        '
        Me.ComboBoxFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxFilter.FormattingEnabled = True
        Me.ComboBoxFilter.Items.AddRange(New Object() {"*.*", "*", "*.txt", "*.doc", "*.docx", "*.doc*", "*.xls", "*.xlsx", "*.xls*", "*.ppt", "*.pptx", "*.ppt*", "*.pdf", "*.doc* | *.xls* | *.ppt*", "*.zip", "*.mp3", "*.mp4", "*.avi", "*.wmv", "*.mov", "*.mp* | *.avi | *.wmv | *.mov", "*.jpg", "*.gif", "*.png", "*.jpg | *.gif | *.png"})
        Me.ComboBoxFilter.Location = New System.Drawing.Point(66, 198)
        Me.ComboBoxFilter.Name = "ComboBoxFilter"
        Me.ComboBoxFilter.Size = New System.Drawing.Size(606, 21)
        Me.ComboBoxFilter.TabIndex = 6
        Me.ComboBoxFilter.Text = "*.*"
        '
        'LabelOutput
        '
        Me.LabelOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelOutput.AutoSize = True
        Me.LabelOutput.Location = New System.Drawing.Point(12, 235)
        Me.LabelOutput.Name = "LabelOutput"
        Me.LabelOutput.Size = New System.Drawing.Size(39, 13)
        Me.LabelOutput.TabIndex = 15
        Me.LabelOutput.Text = "Output"
        '
        'RadioButtonMSWord
        '
        Me.RadioButtonMSWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonMSWord.AutoSize = True
        Me.RadioButtonMSWord.Location = New System.Drawing.Point(66, 258)
        Me.RadioButtonMSWord.Name = "RadioButtonMSWord"
        Me.RadioButtonMSWord.Size = New System.Drawing.Size(97, 17)
        Me.RadioButtonMSWord.TabIndex = 8
        Me.RadioButtonMSWord.Text = "Microsoft Word"
        Me.RadioButtonMSWord.UseVisualStyleBackColor = True
        '
        'RadioButtonMSExcel
        '
        Me.RadioButtonMSExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonMSExcel.AutoSize = True
        Me.RadioButtonMSExcel.Checked = True
        Me.RadioButtonMSExcel.Location = New System.Drawing.Point(66, 235)
        Me.RadioButtonMSExcel.Name = "RadioButtonMSExcel"
        Me.RadioButtonMSExcel.Size = New System.Drawing.Size(97, 17)
        Me.RadioButtonMSExcel.TabIndex = 7
        Me.RadioButtonMSExcel.TabStop = True
        Me.RadioButtonMSExcel.Text = "Microsoft Excel"
        Me.RadioButtonMSExcel.UseVisualStyleBackColor = True
        '
        'TextBoxStatus
        '
        Me.TextBoxStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxStatus.Location = New System.Drawing.Point(66, 308)
        Me.TextBoxStatus.Name = "TextBoxStatus"
        Me.TextBoxStatus.ReadOnly = True
        Me.TextBoxStatus.Size = New System.Drawing.Size(606, 20)
        Me.TextBoxStatus.TabIndex = 18
        '
        'LabelStatus
        '
        Me.LabelStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Location = New System.Drawing.Point(12, 315)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(37, 13)
        Me.LabelStatus.TabIndex = 16
        Me.LabelStatus.Text = "Status"
        '
        'LabelProcess
        '
        Me.LabelProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelProcess.AutoSize = True
        Me.LabelProcess.Location = New System.Drawing.Point(12, 341)
        Me.LabelProcess.Name = "LabelProcess"
        Me.LabelProcess.Size = New System.Drawing.Size(45, 13)
        Me.LabelProcess.TabIndex = 17
        Me.LabelProcess.Text = "Process"
        '
        'TextBoxProcess
        '
        Me.TextBoxProcess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxProcess.Location = New System.Drawing.Point(66, 334)
        Me.TextBoxProcess.Name = "TextBoxProcess"
        Me.TextBoxProcess.ReadOnly = True
        Me.TextBoxProcess.Size = New System.Drawing.Size(606, 20)
        Me.TextBoxProcess.TabIndex = 19
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.Location = New System.Drawing.Point(573, 375)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(97, 23)
        Me.cmdExit.TabIndex = 13
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(470, 375)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 23)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Stop"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(367, 375)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(97, 23)
        Me.cmdStart.TabIndex = 11
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Location = New System.Drawing.Point(64, 375)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(66, 23)
        Me.cmdHelp.TabIndex = 14
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'LabelCopyRight
        '
        Me.LabelCopyRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCopyRight.AutoSize = True
        Me.LabelCopyRight.Location = New System.Drawing.Point(546, 289)
        Me.LabelCopyRight.Name = "LabelCopyRight"
        Me.LabelCopyRight.Size = New System.Drawing.Size(124, 13)
        Me.LabelCopyRight.TabIndex = 20
        Me.LabelCopyRight.Text = "C 2015, Northwind Software"
        '
        'ListViewPaths
        '
        Me.ListViewPaths.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewPaths.Location = New System.Drawing.Point(66, 23)
        Me.ListViewPaths.Name = "ListViewPaths"
        Me.ListViewPaths.Size = New System.Drawing.Size(557, 162)
        Me.ListViewPaths.TabIndex = 5
        Me.ListViewPaths.UseCompatibleStateImageBehavior = False
        Me.ListViewPaths.View = System.Windows.Forms.View.List
        '
        'CmdInsertGreen
        '
        Me.CmdInsertGreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdInsertGreen.BackColor = System.Drawing.Color.GreenYellow
        Me.CmdInsertGreen.Location = New System.Drawing.Point(638, 87)
        Me.CmdInsertGreen.Name = "CmdInsertGreen"
        Me.CmdInsertGreen.Size = New System.Drawing.Size(34, 26)
        Me.CmdInsertGreen.TabIndex = 2
        Me.CmdInsertGreen.Text = "Ins"
        Me.CmdInsertGreen.UseVisualStyleBackColor = False
        '
        'cmdInsertRed
        '
        Me.cmdInsertRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInsertRed.BackColor = System.Drawing.Color.Tomato
        Me.cmdInsertRed.Location = New System.Drawing.Point(638, 119)
        Me.cmdInsertRed.Name = "cmdInsertRed"
        Me.cmdInsertRed.Size = New System.Drawing.Size(34, 26)
        Me.cmdInsertRed.TabIndex = 3
        Me.cmdInsertRed.Text = "Ins"
        Me.cmdInsertRed.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(629, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "-"
        '
        'RadioButtonEnglish
        '
        Me.RadioButtonEnglish.AutoSize = True
        Me.RadioButtonEnglish.Location = New System.Drawing.Point(7, 14)
        Me.RadioButtonEnglish.Name = "RadioButtonEnglish"
        Me.RadioButtonEnglish.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonEnglish.TabIndex = 0
        Me.RadioButtonEnglish.Text = "En&glish"
        Me.RadioButtonEnglish.UseVisualStyleBackColor = True
        '
        'RadioButtonDeutsch
        '
        Me.RadioButtonDeutsch.AutoSize = True
        Me.RadioButtonDeutsch.Location = New System.Drawing.Point(72, 14)
        Me.RadioButtonDeutsch.Name = "RadioButtonDeutsch"
        Me.RadioButtonDeutsch.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonDeutsch.TabIndex = 1
        Me.RadioButtonDeutsch.Text = "Deu&tsch"
        Me.RadioButtonDeutsch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RadioButtonDeutsch)
        Me.GroupBox1.Controls.Add(Me.RadioButtonEnglish)
        Me.GroupBox1.Location = New System.Drawing.Point(153, 363)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(145, 40)
        Me.GroupBox1.TabIndex = 27
        Me.GroupBox1.TabStop = False
        '
        'CheckBoxPathSeparated
        '
        Me.CheckBoxPathSeparated.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxPathSeparated.AutoSize = True
        Me.CheckBoxPathSeparated.Location = New System.Drawing.Point(195, 236)
        Me.CheckBoxPathSeparated.Name = "CheckBoxPathSeparated"
        Me.CheckBoxPathSeparated.Size = New System.Drawing.Size(124, 17)
        Me.CheckBoxPathSeparated.TabIndex = 9
        Me.CheckBoxPathSeparated.Text = "Path parts separated"
        Me.CheckBoxPathSeparated.UseVisualStyleBackColor = True
        '
        'CheckBoxOnlyFilename
        '
        Me.CheckBoxOnlyFilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxOnlyFilename.AutoSize = True
        Me.CheckBoxOnlyFilename.Location = New System.Drawing.Point(66, 281)
        Me.CheckBoxOnlyFilename.Name = "CheckBoxOnlyFilename"
        Me.CheckBoxOnlyFilename.Size = New System.Drawing.Size(151, 17)
        Me.CheckBoxOnlyFilename.TabIndex = 10
        Me.CheckBoxOnlyFilename.Text = "Only file name as hyperlink"
        Me.CheckBoxOnlyFilename.UseVisualStyleBackColor = True
        '
        'frmHLGenerator
        '
        Me.AcceptButton = Me.cmdStart
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(684, 409)
        Me.Controls.Add(Me.CheckBoxOnlyFilename)
        Me.Controls.Add(Me.CheckBoxPathSeparated)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdInsertRed)
        Me.Controls.Add(Me.CmdInsertGreen)
        Me.Controls.Add(Me.ListViewPaths)
        Me.Controls.Add(Me.LabelCopyRight)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.LabelProcess)
        Me.Controls.Add(Me.TextBoxProcess)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.TextBoxStatus)
        Me.Controls.Add(Me.RadioButtonMSExcel)
        Me.Controls.Add(Me.RadioButtonMSWord)
        Me.Controls.Add(Me.LabelOutput)
        Me.Controls.Add(Me.ComboBoxFilter)
        Me.Controls.Add(Me.LabelFilter)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdExcludePath)
        Me.Controls.Add(Me.cmdAddPath)
        Me.Controls.Add(Me.LabelPaths)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(700, 448)
        Me.Name = "frmHLGenerator"
        Me.Text = "Hyperlink List Generator"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelPaths As System.Windows.Forms.Label
    Friend WithEvents cmdAddPath As System.Windows.Forms.Button
    Friend WithEvents cmdExcludePath As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents LabelFilter As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFilter As System.Windows.Forms.ComboBox
    Friend WithEvents LabelOutput As System.Windows.Forms.Label
    Friend WithEvents RadioButtonMSWord As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMSExcel As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxStatus As System.Windows.Forms.TextBox
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents LabelProcess As System.Windows.Forms.Label
    Friend WithEvents TextBoxProcess As System.Windows.Forms.TextBox
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents LabelCopyRight As System.Windows.Forms.Label
    Friend WithEvents ListViewPaths As System.Windows.Forms.ListView
    Friend WithEvents CmdInsertGreen As System.Windows.Forms.Button
    Friend WithEvents cmdInsertRed As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonEnglish As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDeutsch As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxPathSeparated As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOnlyFilename As System.Windows.Forms.CheckBox

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Get_Output_Options
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Get_Output_Options))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.CANCEL_Button = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Action_Text = New System.Windows.Forms.Label()
        Me.Testlauf = New System.Windows.Forms.Label()
        Me.Filiale = New System.Windows.Forms.Label()
        Me.Create_copier = New System.Windows.Forms.CheckBox()
        Me.Create_Updater = New System.Windows.Forms.CheckBox()
        Me.Outputfilename = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FoundationIn = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.New_NUM = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.DataLinesOut = New System.Windows.Forms.Label()
        Me.Output_Text = New System.Windows.Forms.Label()
        Me.Create_Remover = New System.Windows.Forms.CheckBox()
        Me.Removed_NUM = New System.Windows.Forms.Label()
        Me.Removed_Text = New System.Windows.Forms.Label()
        Me.UpdateListVersion = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Create_without_OK = New System.Windows.Forms.CheckBox()
        Me.spsuperseded_NOT_RUN = New System.Windows.Forms.Label()
        Me.Download_missing_updates = New System.Windows.Forms.CheckBox()
        Me.DataLines = New System.Windows.Forms.Label()
        Me.Packs_in_text = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.BRITENIX_State = New System.Windows.Forms.ColumnHeader()
        Me.Count = New System.Windows.Forms.ColumnHeader()
        Me.Create_Outputfile_Notepad = New System.Windows.Forms.CheckBox()
        Me.Create_Outputfile_Excel = New System.Windows.Forms.CheckBox()
        Me.Program_to_Open_with_Icon = New System.Windows.Forms.Label()
        Me.OpenFile = New System.Windows.Forms.CheckBox()
        Me.ShowOverview = New System.Windows.Forms.Button()
        Me.Disable_Options_Msg = New System.Windows.Forms.Label()
        Me.Copy_to_Dir = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Copy_from_dir = New System.Windows.Forms.TextBox()
        Me.Browse_Copy_from_Dir = New System.Windows.Forms.Button()
        Me.Copy_from_Text = New System.Windows.Forms.Label()
        Me.Copy_to_Text = New System.Windows.Forms.Label()
        Me.Browse_Copy_to_Dir = New System.Windows.Forms.Button()
        Me.to_folder_not_found = New System.Windows.Forms.Label()
        Me.from_folder_not_found = New System.Windows.Forms.Label()
        Me.Limit_to_75 = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CANCEL_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(434, 522)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Continue"
        '
        'CANCEL_Button
        '
        Me.CANCEL_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CANCEL_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANCEL_Button.Location = New System.Drawing.Point(76, 3)
        Me.CANCEL_Button.Name = "CANCEL_Button"
        Me.CANCEL_Button.Size = New System.Drawing.Size(67, 23)
        Me.CANCEL_Button.TabIndex = 1
        Me.CANCEL_Button.Text = "Exit"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(14, 527)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(145, 17)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "check for new version"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 120)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select Options"
        '
        'Action_Text
        '
        Me.Action_Text.AutoSize = True
        Me.Action_Text.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action_Text.Location = New System.Drawing.Point(14, 455)
        Me.Action_Text.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Action_Text.Name = "Action_Text"
        Me.Action_Text.Size = New System.Drawing.Size(188, 16)
        Me.Action_Text.TabIndex = 3
        Me.Action_Text.Text = "Creating BRITENIX-Remove.cmd :"
        Me.Action_Text.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Testlauf
        '
        Me.Testlauf.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Testlauf.ForeColor = System.Drawing.Color.Red
        Me.Testlauf.Location = New System.Drawing.Point(176, 7)
        Me.Testlauf.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Testlauf.Name = "Testlauf"
        Me.Testlauf.Size = New System.Drawing.Size(298, 29)
        Me.Testlauf.TabIndex = 4
        Me.Testlauf.Text = "Select Output Options"
        Me.Testlauf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Filiale
        '
        Me.Filiale.AutoSize = True
        Me.Filiale.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Filiale.Location = New System.Drawing.Point(478, 7)
        Me.Filiale.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Filiale.Name = "Filiale"
        Me.Filiale.Size = New System.Drawing.Size(99, 44)
        Me.Filiale.TabIndex = 5
        Me.Filiale.Text = "BRITENIX"
        '
        'Create_copier
        '
        Me.Create_copier.AutoSize = True
        Me.Create_copier.Checked = True
        Me.Create_copier.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Create_copier.Location = New System.Drawing.Point(14, 186)
        Me.Create_copier.Name = "Create_copier"
        Me.Create_copier.Size = New System.Drawing.Size(221, 30)
        Me.Create_copier.TabIndex = 11
        Me.Create_copier.Text = "Create a cmd-file to copy updates " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             with [BRITENIX-State]" & _
            " containing ADD"
        Me.Create_copier.UseVisualStyleBackColor = True
        '
        'Create_Updater
        '
        Me.Create_Updater.AutoSize = True
        Me.Create_Updater.Checked = True
        Me.Create_Updater.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Create_Updater.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Create_Updater.Location = New System.Drawing.Point(35, 306)
        Me.Create_Updater.Name = "Create_Updater"
        Me.Create_Updater.Size = New System.Drawing.Size(118, 17)
        Me.Create_Updater.TabIndex = 12
        Me.Create_Updater.Text = "Create Update.cmd"
        Me.Create_Updater.UseVisualStyleBackColor = True
        '
        'Outputfilename
        '
        Me.Outputfilename.AutoSize = True
        Me.Outputfilename.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Outputfilename.ForeColor = System.Drawing.Color.Blue
        Me.Outputfilename.Location = New System.Drawing.Point(78, 474)
        Me.Outputfilename.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Outputfilename.Name = "Outputfilename"
        Me.Outputfilename.Size = New System.Drawing.Size(100, 16)
        Me.Outputfilename.TabIndex = 13
        Me.Outputfilename.Text = "OutputFilename"
        Me.Outputfilename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(17, 493)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(560, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Foundation Type of InputFile is :"
        '
        'FoundationIn
        '
        Me.FoundationIn.AutoSize = True
        Me.FoundationIn.BackColor = System.Drawing.SystemColors.Control
        Me.FoundationIn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundationIn.ForeColor = System.Drawing.Color.Blue
        Me.FoundationIn.Location = New System.Drawing.Point(220, 57)
        Me.FoundationIn.Name = "FoundationIn"
        Me.FoundationIn.Size = New System.Drawing.Size(79, 15)
        Me.FoundationIn.TabIndex = 17
        Me.FoundationIn.Text = "FoundationIn"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(352, 113)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(49, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "to Add :"
        '
        'New_NUM
        '
        Me.New_NUM.AutoSize = True
        Me.New_NUM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.New_NUM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.New_NUM.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.New_NUM.ForeColor = System.Drawing.Color.Blue
        Me.New_NUM.Location = New System.Drawing.Point(476, 111)
        Me.New_NUM.Name = "New_NUM"
        Me.New_NUM.Size = New System.Drawing.Size(84, 20)
        Me.New_NUM.TabIndex = 24
        Me.New_NUM.Text = "New_NUM"
        Me.New_NUM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.New_NUM, "Number of packages to add")
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = My.Resources.Resources.Komms_Update_Checker
        Me.LogoPictureBox.Location = New System.Drawing.Point(17, 7)
        Me.LogoPictureBox.Margin = New System.Windows.Forms.Padding(2)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(139, 44)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 6
        Me.LogoPictureBox.TabStop = False
        '
        'DataLinesOut
        '
        Me.DataLinesOut.AutoSize = True
        Me.DataLinesOut.BackColor = System.Drawing.SystemColors.Control
        Me.DataLinesOut.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DataLinesOut.ForeColor = System.Drawing.Color.Blue
        Me.DataLinesOut.Location = New System.Drawing.Point(476, 141)
        Me.DataLinesOut.Name = "DataLinesOut"
        Me.DataLinesOut.Size = New System.Drawing.Size(80, 15)
        Me.DataLinesOut.TabIndex = 31
        Me.DataLinesOut.Text = "DatalinesOut"
        '
        'Output_Text
        '
        Me.Output_Text.AutoSize = True
        Me.Output_Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Output_Text.Location = New System.Drawing.Point(352, 141)
        Me.Output_Text.Name = "Output_Text"
        Me.Output_Text.Size = New System.Drawing.Size(89, 15)
        Me.Output_Text.TabIndex = 30
        Me.Output_Text.Text = "after Cleanup :"
        '
        'Create_Remover
        '
        Me.Create_Remover.AutoSize = True
        Me.Create_Remover.Checked = True
        Me.Create_Remover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Create_Remover.Location = New System.Drawing.Point(14, 152)
        Me.Create_Remover.Name = "Create_Remover"
        Me.Create_Remover.Size = New System.Drawing.Size(281, 30)
        Me.Create_Remover.TabIndex = 32
        Me.Create_Remover.Text = "Create a cmd-file to remove packages " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "             with [BRITENIX-State] c" & _
            "ontaining REMOVE or BAD"
        Me.Create_Remover.UseVisualStyleBackColor = True
        '
        'Removed_NUM
        '
        Me.Removed_NUM.AutoSize = True
        Me.Removed_NUM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Removed_NUM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Removed_NUM.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Removed_NUM.ForeColor = System.Drawing.Color.Blue
        Me.Removed_NUM.Location = New System.Drawing.Point(476, 83)
        Me.Removed_NUM.Name = "Removed_NUM"
        Me.Removed_NUM.Size = New System.Drawing.Size(121, 20)
        Me.Removed_NUM.TabIndex = 34
        Me.Removed_NUM.Text = "Removed_NUM"
        Me.Removed_NUM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Removed_NUM, "Number of packages that are marked as removable")
        '
        'Removed_Text
        '
        Me.Removed_Text.AutoSize = True
        Me.Removed_Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Removed_Text.Location = New System.Drawing.Point(352, 85)
        Me.Removed_Text.Name = "Removed_Text"
        Me.Removed_Text.Size = New System.Drawing.Size(73, 15)
        Me.Removed_Text.TabIndex = 33
        Me.Removed_Text.Text = "to Remove :"
        '
        'UpdateListVersion
        '
        Me.UpdateListVersion.AutoSize = True
        Me.UpdateListVersion.BackColor = System.Drawing.Color.DarkBlue
        Me.UpdateListVersion.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateListVersion.ForeColor = System.Drawing.Color.White
        Me.UpdateListVersion.Location = New System.Drawing.Point(222, 527)
        Me.UpdateListVersion.Name = "UpdateListVersion"
        Me.UpdateListVersion.Size = New System.Drawing.Size(136, 17)
        Me.UpdateListVersion.TabIndex = 35
        Me.UpdateListVersion.Text = "Update-List-Version"
        Me.UpdateListVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(12, 408)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(273, 30)
        Me.CheckBox4.TabIndex = 36
        Me.CheckBox4.Text = "BRITENIX  check for updates with [State]  ""superseded""  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "marked by the OS"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, resources.GetString("CheckBox4.ToolTip"))
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(58, 401)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(250, 30)
        Me.CheckBox5.TabIndex = 37
        Me.CheckBox5.Text = "BRITENIX  check for updates with [State]  ""staged""  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "marked by the OS"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, resources.GetString("CheckBox5.ToolTip"))
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'Create_without_OK
        '
        Me.Create_without_OK.AutoSize = True
        Me.Create_without_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Create_without_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Create_without_OK.Location = New System.Drawing.Point(355, 408)
        Me.Create_without_OK.Name = "Create_without_OK"
        Me.Create_without_OK.Size = New System.Drawing.Size(185, 17)
        Me.Create_without_OK.TabIndex = 60
        Me.Create_without_OK.Text = "Skip ""OK"" packages in output file"
        Me.ToolTip1.SetToolTip(Me.Create_without_OK, "Use this option to get a quick overview")
        Me.Create_without_OK.UseVisualStyleBackColor = True
        '
        'spsuperseded_NOT_RUN
        '
        Me.spsuperseded_NOT_RUN.AutoSize = True
        Me.spsuperseded_NOT_RUN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spsuperseded_NOT_RUN.ForeColor = System.Drawing.Color.Red
        Me.spsuperseded_NOT_RUN.Location = New System.Drawing.Point(54, 84)
        Me.spsuperseded_NOT_RUN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.spsuperseded_NOT_RUN.Name = "spsuperseded_NOT_RUN"
        Me.spsuperseded_NOT_RUN.Size = New System.Drawing.Size(245, 20)
        Me.spsuperseded_NOT_RUN.TabIndex = 97
        Me.spsuperseded_NOT_RUN.Text = "OLD RTM foundation parts found"
        Me.ToolTip1.SetToolTip(Me.spsuperseded_NOT_RUN, "Updates superseded by SP1 are not removed")
        Me.spsuperseded_NOT_RUN.Visible = False
        '
        'Download_missing_updates
        '
        Me.Download_missing_updates.AutoSize = True
        Me.Download_missing_updates.Checked = True
        Me.Download_missing_updates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Download_missing_updates.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Download_missing_updates.Location = New System.Drawing.Point(34, 352)
        Me.Download_missing_updates.Name = "Download_missing_updates"
        Me.Download_missing_updates.Size = New System.Drawing.Size(259, 17)
        Me.Download_missing_updates.TabIndex = 108
        Me.Download_missing_updates.Text = "Download missing updates (only non superseded)"
        Me.ToolTip1.SetToolTip(Me.Download_missing_updates, "(next to come)")
        Me.Download_missing_updates.UseVisualStyleBackColor = True
        '
        'DataLines
        '
        Me.DataLines.AutoSize = True
        Me.DataLines.BackColor = System.Drawing.SystemColors.Control
        Me.DataLines.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataLines.ForeColor = System.Drawing.Color.Blue
        Me.DataLines.Location = New System.Drawing.Point(475, 57)
        Me.DataLines.Name = "DataLines"
        Me.DataLines.Size = New System.Drawing.Size(74, 15)
        Me.DataLines.TabIndex = 39
        Me.DataLines.Text = "PackagesIn"
        '
        'Packs_in_text
        '
        Me.Packs_in_text.AutoSize = True
        Me.Packs_in_text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Packs_in_text.Location = New System.Drawing.Point(352, 57)
        Me.Packs_in_text.Name = "Packs_in_text"
        Me.Packs_in_text.Size = New System.Drawing.Size(114, 15)
        Me.Packs_in_text.TabIndex = 38
        Me.Packs_in_text.Text = "current packages :"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.BRITENIX_State, Me.Count})
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(355, 162)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(200, 194)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 41
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'BRITENIX_State
        '
        Me.BRITENIX_State.Text = "BRITENIX-State"
        Me.BRITENIX_State.Width = 132
        '
        'Count
        '
        Me.Count.Text = "Count"
        Me.Count.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Count.Width = 42
        '
        'Create_Outputfile_Notepad
        '
        Me.Create_Outputfile_Notepad.AutoSize = True
        Me.Create_Outputfile_Notepad.Enabled = False
        Me.Create_Outputfile_Notepad.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Create_Outputfile_Notepad.Location = New System.Drawing.Point(355, 385)
        Me.Create_Outputfile_Notepad.Name = "Create_Outputfile_Notepad"
        Me.Create_Outputfile_Notepad.Size = New System.Drawing.Size(165, 17)
        Me.Create_Outputfile_Notepad.TabIndex = 59
        Me.Create_Outputfile_Notepad.Text = "Create output file for &Notepad"
        Me.Create_Outputfile_Notepad.UseVisualStyleBackColor = True
        '
        'Create_Outputfile_Excel
        '
        Me.Create_Outputfile_Excel.AutoSize = True
        Me.Create_Outputfile_Excel.Checked = True
        Me.Create_Outputfile_Excel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Create_Outputfile_Excel.Enabled = False
        Me.Create_Outputfile_Excel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Create_Outputfile_Excel.Location = New System.Drawing.Point(355, 362)
        Me.Create_Outputfile_Excel.Name = "Create_Outputfile_Excel"
        Me.Create_Outputfile_Excel.Size = New System.Drawing.Size(150, 17)
        Me.Create_Outputfile_Excel.TabIndex = 58
        Me.Create_Outputfile_Excel.Text = "Create output file for &Excel"
        Me.Create_Outputfile_Excel.UseVisualStyleBackColor = True
        '
        'Program_to_Open_with_Icon
        '
        Me.Program_to_Open_with_Icon.Image = My.Resources.Resources.Notepad
        Me.Program_to_Open_with_Icon.Location = New System.Drawing.Point(545, 426)
        Me.Program_to_Open_with_Icon.Margin = New System.Windows.Forms.Padding(0)
        Me.Program_to_Open_with_Icon.Name = "Program_to_Open_with_Icon"
        Me.Program_to_Open_with_Icon.Size = New System.Drawing.Size(32, 32)
        Me.Program_to_Open_with_Icon.TabIndex = 57
        '
        'OpenFile
        '
        Me.OpenFile.AutoSize = True
        Me.OpenFile.Checked = True
        Me.OpenFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpenFile.Enabled = False
        Me.OpenFile.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.OpenFile.Location = New System.Drawing.Point(355, 431)
        Me.OpenFile.Name = "OpenFile"
        Me.OpenFile.Size = New System.Drawing.Size(155, 17)
        Me.OpenFile.TabIndex = 56
        Me.OpenFile.Text = "&Open  output file with Excel"
        Me.OpenFile.UseVisualStyleBackColor = True
        '
        'ShowOverview
        '
        Me.ShowOverview.FlatAppearance.BorderSize = 2
        Me.ShowOverview.Location = New System.Drawing.Point(234, 448)
        Me.ShowOverview.Name = "ShowOverview"
        Me.ShowOverview.Size = New System.Drawing.Size(93, 23)
        Me.ShowOverview.TabIndex = 96
        Me.ShowOverview.Text = "Show Overview"
        Me.ShowOverview.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ShowOverview.UseVisualStyleBackColor = True
        '
        'Disable_Options_Msg
        '
        Me.Disable_Options_Msg.AutoSize = True
        Me.Disable_Options_Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Disable_Options_Msg.ForeColor = System.Drawing.Color.Red
        Me.Disable_Options_Msg.Location = New System.Drawing.Point(95, 136)
        Me.Disable_Options_Msg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Disable_Options_Msg.Name = "Disable_Options_Msg"
        Me.Disable_Options_Msg.Size = New System.Drawing.Size(243, 16)
        Me.Disable_Options_Msg.TabIndex = 98
        Me.Disable_Options_Msg.Text = "Some options are disabled due to RTM"
        Me.Disable_Options_Msg.Visible = False
        '
        'Copy_to_Dir
        '
        Me.Copy_to_Dir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_to_Dir.HideSelection = False
        Me.Copy_to_Dir.Location = New System.Drawing.Point(34, 280)
        Me.Copy_to_Dir.Name = "Copy_to_Dir"
        Me.Copy_to_Dir.Size = New System.Drawing.Size(282, 20)
        Me.Copy_to_Dir.TabIndex = 99
        Me.Copy_to_Dir.TabStop = False
        Me.Copy_to_Dir.Text = "C:\WU"
        Me.ToolTip1.SetToolTip(Me.Copy_to_Dir, "In this working folder the updater does his work")
        Me.Copy_to_Dir.WordWrap = False
        '
        'Copy_from_dir
        '
        Me.Copy_from_dir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_from_dir.HideSelection = False
        Me.Copy_from_dir.Location = New System.Drawing.Point(34, 240)
        Me.Copy_from_dir.Name = "Copy_from_dir"
        Me.Copy_from_dir.Size = New System.Drawing.Size(282, 20)
        Me.Copy_from_dir.TabIndex = 100
        Me.Copy_from_dir.TabStop = False
        Me.Copy_from_dir.Text = "C:\WU"
        Me.ToolTip1.SetToolTip(Me.Copy_from_dir, "Here you point to the folder, where you store all your windows updates and hotfix" & _
                "es." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If y" & _
                "ou don't have such a folder, leave it blank." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The copier will download all n" & _
                "eeded updates.")
        Me.Copy_from_dir.WordWrap = False
        '
        'Browse_Copy_from_Dir
        '
        Me.Browse_Copy_from_Dir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browse_Copy_from_Dir.ForeColor = System.Drawing.SystemColors.Control
        Me.Browse_Copy_from_Dir.Image = My.Resources.Resources.Open
        Me.Browse_Copy_from_Dir.Location = New System.Drawing.Point(320, 237)
        Me.Browse_Copy_from_Dir.Name = "Browse_Copy_from_Dir"
        Me.Browse_Copy_from_Dir.Size = New System.Drawing.Size(24, 24)
        Me.Browse_Copy_from_Dir.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.Browse_Copy_from_Dir, "Browse repository folder")
        Me.Browse_Copy_from_Dir.UseVisualStyleBackColor = True
        '
        'Copy_from_Text
        '
        Me.Copy_from_Text.AutoSize = True
        Me.Copy_from_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_from_Text.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Copy_from_Text.Location = New System.Drawing.Point(32, 222)
        Me.Copy_from_Text.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Copy_from_Text.Name = "Copy_from_Text"
        Me.Copy_from_Text.Size = New System.Drawing.Size(135, 13)
        Me.Copy_from_Text.TabIndex = 102
        Me.Copy_from_Text.Text = "Copy from folder   /repo-dir:"
        '
        'Copy_to_Text
        '
        Me.Copy_to_Text.AutoSize = True
        Me.Copy_to_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copy_to_Text.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Copy_to_Text.Location = New System.Drawing.Point(32, 262)
        Me.Copy_to_Text.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Copy_to_Text.Name = "Copy_to_Text"
        Me.Copy_to_Text.Size = New System.Drawing.Size(124, 13)
        Me.Copy_to_Text.TabIndex = 103
        Me.Copy_to_Text.Text = "Copy to folder      /up-dir:"
        Me.ToolTip1.SetToolTip(Me.Copy_to_Text, "Working folder")
        '
        'Browse_Copy_to_Dir
        '
        Me.Browse_Copy_to_Dir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Browse_Copy_to_Dir.ForeColor = System.Drawing.SystemColors.Control
        Me.Browse_Copy_to_Dir.Image = My.Resources.Resources.Open
        Me.Browse_Copy_to_Dir.Location = New System.Drawing.Point(320, 277)
        Me.Browse_Copy_to_Dir.Name = "Browse_Copy_to_Dir"
        Me.Browse_Copy_to_Dir.Size = New System.Drawing.Size(24, 24)
        Me.Browse_Copy_to_Dir.TabIndex = 104
        Me.ToolTip1.SetToolTip(Me.Browse_Copy_to_Dir, "Browse working folder")
        Me.Browse_Copy_to_Dir.UseVisualStyleBackColor = True
        '
        'to_folder_not_found
        '
        Me.to_folder_not_found.AutoSize = True
        Me.to_folder_not_found.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.to_folder_not_found.ForeColor = System.Drawing.Color.Red
        Me.to_folder_not_found.Location = New System.Drawing.Point(168, 262)
        Me.to_folder_not_found.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.to_folder_not_found.Name = "to_folder_not_found"
        Me.to_folder_not_found.Size = New System.Drawing.Size(119, 13)
        Me.to_folder_not_found.TabIndex = 105
        Me.to_folder_not_found.Text = "the folder does not exist"
        Me.to_folder_not_found.Visible = False
        '
        'from_folder_not_found
        '
        Me.from_folder_not_found.AutoSize = True
        Me.from_folder_not_found.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.from_folder_not_found.ForeColor = System.Drawing.Color.Red
        Me.from_folder_not_found.Location = New System.Drawing.Point(168, 222)
        Me.from_folder_not_found.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.from_folder_not_found.Name = "from_folder_not_found"
        Me.from_folder_not_found.Size = New System.Drawing.Size(119, 13)
        Me.from_folder_not_found.TabIndex = 106
        Me.from_folder_not_found.Text = "the folder does not exist"
        Me.from_folder_not_found.Visible = False
        '
        'Limit_to_75
        '
        Me.Limit_to_75.AutoSize = True
        Me.Limit_to_75.Checked = True
        Me.Limit_to_75.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Limit_to_75.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Limit_to_75.Location = New System.Drawing.Point(35, 329)
        Me.Limit_to_75.Name = "Limit_to_75"
        Me.Limit_to_75.Size = New System.Drawing.Size(115, 17)
        Me.Limit_to_75.TabIndex = 107
        Me.Limit_to_75.Text = "Limit to 75 updates"
        Me.Limit_to_75.UseVisualStyleBackColor = True
        '
        'Get_Output_Options
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.CancelButton = Me.CANCEL_Button
        Me.ClientSize = New System.Drawing.Size(593, 563)
        Me.Controls.Add(Me.Download_missing_updates)
        Me.Controls.Add(Me.Limit_to_75)
        Me.Controls.Add(Me.from_folder_not_found)
        Me.Controls.Add(Me.to_folder_not_found)
        Me.Controls.Add(Me.Browse_Copy_to_Dir)
        Me.Controls.Add(Me.Copy_to_Text)
        Me.Controls.Add(Me.Copy_from_Text)
        Me.Controls.Add(Me.Browse_Copy_from_Dir)
        Me.Controls.Add(Me.Copy_from_dir)
        Me.Controls.Add(Me.Copy_to_Dir)
        Me.Controls.Add(Me.Disable_Options_Msg)
        Me.Controls.Add(Me.spsuperseded_NOT_RUN)
        Me.Controls.Add(Me.ShowOverview)
        Me.Controls.Add(Me.Create_without_OK)
        Me.Controls.Add(Me.Create_Outputfile_Notepad)
        Me.Controls.Add(Me.Create_Outputfile_Excel)
        Me.Controls.Add(Me.Program_to_Open_with_Icon)
        Me.Controls.Add(Me.OpenFile)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.DataLines)
        Me.Controls.Add(Me.Packs_in_text)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.UpdateListVersion)
        Me.Controls.Add(Me.Removed_NUM)
        Me.Controls.Add(Me.Removed_Text)
        Me.Controls.Add(Me.Create_Remover)
        Me.Controls.Add(Me.DataLinesOut)
        Me.Controls.Add(Me.New_NUM)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FoundationIn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Outputfilename)
        Me.Controls.Add(Me.Create_Updater)
        Me.Controls.Add(Me.Create_copier)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.Filiale)
        Me.Controls.Add(Me.Testlauf)
        Me.Controls.Add(Me.Action_Text)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Output_Text)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Get_Output_Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Output Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents CANCEL_Button As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Action_Text As System.Windows.Forms.Label
    Friend WithEvents Testlauf As System.Windows.Forms.Label
    Friend WithEvents Filiale As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Create_copier As System.Windows.Forms.CheckBox
    Friend WithEvents Create_Updater As System.Windows.Forms.CheckBox
    Friend WithEvents Outputfilename As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FoundationIn As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents New_NUM As System.Windows.Forms.Label
    Friend WithEvents DataLinesOut As System.Windows.Forms.Label
    Friend WithEvents Output_Text As System.Windows.Forms.Label
    Friend WithEvents Create_Remover As System.Windows.Forms.CheckBox
    Friend WithEvents Removed_NUM As System.Windows.Forms.Label
    Friend WithEvents Removed_Text As System.Windows.Forms.Label
    Friend WithEvents UpdateListVersion As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents DataLines As System.Windows.Forms.Label
    Friend WithEvents Packs_in_text As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents BRITENIX_State As System.Windows.Forms.ColumnHeader
    Friend WithEvents Count As System.Windows.Forms.ColumnHeader
    Friend WithEvents Create_without_OK As System.Windows.Forms.CheckBox
    Friend WithEvents Create_Outputfile_Notepad As System.Windows.Forms.CheckBox
    Friend WithEvents Create_Outputfile_Excel As System.Windows.Forms.CheckBox
    Friend WithEvents Program_to_Open_with_Icon As System.Windows.Forms.Label
    Friend WithEvents OpenFile As System.Windows.Forms.CheckBox
    Friend WithEvents ShowOverview As System.Windows.Forms.Button
    Friend WithEvents spsuperseded_NOT_RUN As System.Windows.Forms.Label
    Friend WithEvents Disable_Options_Msg As System.Windows.Forms.Label
    Friend WithEvents Copy_to_Dir As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Copy_from_dir As System.Windows.Forms.TextBox
    Friend WithEvents Browse_Copy_from_Dir As System.Windows.Forms.Button
    Friend WithEvents Copy_from_Text As System.Windows.Forms.Label
    Friend WithEvents Copy_to_Text As System.Windows.Forms.Label
    Friend WithEvents Browse_Copy_to_Dir As System.Windows.Forms.Button
    Friend WithEvents to_folder_not_found As System.Windows.Forms.Label
    Friend WithEvents from_folder_not_found As System.Windows.Forms.Label
    Friend WithEvents Limit_to_75 As System.Windows.Forms.CheckBox
    Friend WithEvents Download_missing_updates As System.Windows.Forms.CheckBox
End Class

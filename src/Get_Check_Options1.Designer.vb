<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Get_Check_Options1
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Get_Check_Options1))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.CANCEL_Button = New System.Windows.Forms.Button
        Me.Update_Link = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Action_Text = New System.Windows.Forms.Label
        Me.Testlauf = New System.Windows.Forms.Label
        Me.Filiale = New System.Windows.Forms.Label
        Me.Outputfilename = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FoundationIn = New System.Windows.Forms.Label
        Me.FoundationRef = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DataLines = New System.Windows.Forms.Label
        Me.DataLinesRef = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.MissingPackages = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Check_for_IE8 = New System.Windows.Forms.CheckBox
        Me.Do_not_ignore_any = New System.Windows.Forms.CheckBox
        Me.Num_of_Bad_Found = New System.Windows.Forms.Label
        Me.Check_for_RSAT = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Check_for_VPC = New System.Windows.Forms.CheckBox
        Me.spsuperseded_NOT_RUN = New System.Windows.Forms.Label
        Me.WUA_TEXT = New System.Windows.Forms.Label
        Me.Check_for_ADFS = New System.Windows.Forms.CheckBox
        Me.Check_for_MediaServer = New System.Windows.Forms.CheckBox
        Me.Check_for_ServerBPA = New System.Windows.Forms.CheckBox
        Me.Check_for_ServerAddition = New System.Windows.Forms.CheckBox
        Me.Check_for_WIF = New System.Windows.Forms.CheckBox
        Me.Check_for_ADLDS = New System.Windows.Forms.CheckBox
        Me.UpdateListVersion = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.IE8_TEXT = New System.Windows.Forms.Label
        Me.RSAT_TEXT = New System.Windows.Forms.Label
        Me.ADLDS_TEXT = New System.Windows.Forms.Label
        Me.WIF_TEXT = New System.Windows.Forms.Label
        Me.VPC_TEXT = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Check_for_WUA = New System.Windows.Forms.CheckBox
        Me.Other_Addition_TEXT = New System.Windows.Forms.Label
        Me.Check_for_Other_Addition = New System.Windows.Forms.CheckBox
        Me.Check_for_WinHelp = New System.Windows.Forms.CheckBox
        Me.Check_for_Fmapi = New System.Windows.Forms.CheckBox
        Me.Check_for_SystemReadiness = New System.Windows.Forms.CheckBox
        Me.Check_for_MSAgent = New System.Windows.Forms.CheckBox
        Me.Check_for_NTBackup = New System.Windows.Forms.CheckBox
        Me.Check_for_BrowserChoice = New System.Windows.Forms.CheckBox
        Me.Check_for_WinMan = New System.Windows.Forms.CheckBox
        Me.Check_for_ClientBPA = New System.Windows.Forms.CheckBox
        Me.Check_for_WindowsActivation = New System.Windows.Forms.CheckBox
        Me.SystemReadiness_TEXT = New System.Windows.Forms.Label
        Me.WinMan_TEXT = New System.Windows.Forms.Label
        Me.WinHelp_TEXT = New System.Windows.Forms.Label
        Me.Fmapi_TEXT = New System.Windows.Forms.Label
        Me.MSAgent_TEXT = New System.Windows.Forms.Label
        Me.NTBackup_TEXT = New System.Windows.Forms.Label
        Me.BrowserChoice_TEXT = New System.Windows.Forms.Label
        Me.WindowsActivation_TEXT = New System.Windows.Forms.Label
        Me.ClientBPA_TEXT = New System.Windows.Forms.Label
        Me.ADFS_TEXT = New System.Windows.Forms.Label
        Me.MediaServer_TEXT = New System.Windows.Forms.Label
        Me.ServerBPA_TEXT = New System.Windows.Forms.Label
        Me.ServerAddition_TEXT = New System.Windows.Forms.Label
        Me.IE9_TEXT = New System.Windows.Forms.Label
        Me.AMDCoreParking_TEXT = New System.Windows.Forms.Label
        Me.Check_for_AMDCoreParking = New System.Windows.Forms.CheckBox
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
        'Update_Link
        '
        Me.Update_Link.AutoSize = True
        Me.Update_Link.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Update_Link.Location = New System.Drawing.Point(14, 527)
        Me.Update_Link.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Update_Link.Name = "Update_Link"
        Me.Update_Link.Size = New System.Drawing.Size(145, 17)
        Me.Update_Link.TabIndex = 1
        Me.Update_Link.TabStop = True
        Me.Update_Link.Text = "check for new version"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 131)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select"
        '
        'Action_Text
        '
        Me.Action_Text.AutoSize = True
        Me.Action_Text.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Action_Text.Location = New System.Drawing.Point(14, 455)
        Me.Action_Text.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Action_Text.Name = "Action_Text"
        Me.Action_Text.Size = New System.Drawing.Size(163, 16)
        Me.Action_Text.TabIndex = 3
        Me.Action_Text.Text = "Creating BRITENIX-Outputfile:"
        Me.Action_Text.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Testlauf
        '
        Me.Testlauf.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Testlauf.ForeColor = System.Drawing.Color.Red
        Me.Testlauf.Location = New System.Drawing.Point(180, 7)
        Me.Testlauf.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Testlauf.Name = "Testlauf"
        Me.Testlauf.Size = New System.Drawing.Size(294, 29)
        Me.Testlauf.TabIndex = 4
        Me.Testlauf.Text = "Select Check Options 1"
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
        'Outputfilename
        '
        Me.Outputfilename.AutoSize = True
        Me.Outputfilename.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Outputfilename.ForeColor = System.Drawing.Color.Blue
        Me.Outputfilename.Location = New System.Drawing.Point(78, 474)
        Me.Outputfilename.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Outputfilename.Name = "Outputfilename"
        Me.Outputfilename.RightToLeft = System.Windows.Forms.RightToLeft.No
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 15)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Foundation Type of Reference is :"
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
        'FoundationRef
        '
        Me.FoundationRef.AutoSize = True
        Me.FoundationRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoundationRef.ForeColor = System.Drawing.Color.Blue
        Me.FoundationRef.Location = New System.Drawing.Point(220, 81)
        Me.FoundationRef.Name = "FoundationRef"
        Me.FoundationRef.Size = New System.Drawing.Size(88, 15)
        Me.FoundationRef.TabIndex = 18
        Me.FoundationRef.Text = "FoundationRef"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(352, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 15)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Packages found :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(352, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 15)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Packages found :"
        '
        'DataLines
        '
        Me.DataLines.AutoSize = True
        Me.DataLines.BackColor = System.Drawing.SystemColors.Control
        Me.DataLines.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataLines.ForeColor = System.Drawing.Color.Blue
        Me.DataLines.Location = New System.Drawing.Point(473, 57)
        Me.DataLines.Name = "DataLines"
        Me.DataLines.Size = New System.Drawing.Size(60, 15)
        Me.DataLines.TabIndex = 21
        Me.DataLines.Text = "Datalines"
        '
        'DataLinesRef
        '
        Me.DataLinesRef.AutoSize = True
        Me.DataLinesRef.BackColor = System.Drawing.SystemColors.Control
        Me.DataLinesRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataLinesRef.ForeColor = System.Drawing.Color.Blue
        Me.DataLinesRef.Location = New System.Drawing.Point(473, 81)
        Me.DataLinesRef.Name = "DataLinesRef"
        Me.DataLinesRef.Size = New System.Drawing.Size(79, 15)
        Me.DataLinesRef.TabIndex = 22
        Me.DataLinesRef.Text = "DatalinesRef"
        Me.ToolTip1.SetToolTip(Me.DataLinesRef, "Packages in Reference + Extra Packages - ignored Packages")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(352, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Missing :"
        Me.Label8.Visible = False
        '
        'MissingPackages
        '
        Me.MissingPackages.AutoSize = True
        Me.MissingPackages.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.MissingPackages.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MissingPackages.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MissingPackages.ForeColor = System.Drawing.Color.Blue
        Me.MissingPackages.Location = New System.Drawing.Point(476, 112)
        Me.MissingPackages.Name = "MissingPackages"
        Me.MissingPackages.Size = New System.Drawing.Size(65, 20)
        Me.MissingPackages.TabIndex = 24
        Me.MissingPackages.Text = "Missing"
        Me.MissingPackages.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MissingPackages.Visible = False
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
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.StripAmpersands = True
        '
        'Check_for_IE8
        '
        Me.Check_for_IE8.AutoSize = True
        Me.Check_for_IE8.Enabled = False
        Me.Check_for_IE8.Location = New System.Drawing.Point(17, 175)
        Me.Check_for_IE8.Name = "Check_for_IE8"
        Me.Check_for_IE8.Size = New System.Drawing.Size(174, 17)
        Me.Check_for_IE8.TabIndex = 35
        Me.Check_for_IE8.Text = "check for missing  IE&8  updates"
        Me.ToolTip1.SetToolTip(Me.Check_for_IE8, "IE9 not found. You cannot uncheck this.")
        Me.Check_for_IE8.UseVisualStyleBackColor = True
        '
        'Do_not_ignore_any
        '
        Me.Do_not_ignore_any.AutoSize = True
        Me.Do_not_ignore_any.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Do_not_ignore_any.Location = New System.Drawing.Point(17, 150)
        Me.Do_not_ignore_any.Name = "Do_not_ignore_any"
        Me.Do_not_ignore_any.Size = New System.Drawing.Size(236, 17)
        Me.Do_not_ignore_any.TabIndex = 37
        Me.Do_not_ignore_any.Text = "Don't &ignore any packages of the reference"
        Me.ToolTip1.SetToolTip(Me.Do_not_ignore_any, "BRITENIX normally ignores some packages of the reference with low relevance." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This option " & _
                "should only be checked for special purposes.")
        Me.Do_not_ignore_any.UseVisualStyleBackColor = True
        '
        'Num_of_Bad_Found
        '
        Me.Num_of_Bad_Found.AutoSize = True
        Me.Num_of_Bad_Found.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Num_of_Bad_Found.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Num_of_Bad_Found.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Num_of_Bad_Found.ForeColor = System.Drawing.Color.Red
        Me.Num_of_Bad_Found.Location = New System.Drawing.Point(476, 140)
        Me.Num_of_Bad_Found.Name = "Num_of_Bad_Found"
        Me.Num_of_Bad_Found.Size = New System.Drawing.Size(2, 20)
        Me.Num_of_Bad_Found.TabIndex = 41
        Me.Num_of_Bad_Found.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Num_of_Bad_Found, "Number of BAD packages found in InputFile")
        Me.Num_of_Bad_Found.Visible = False
        '
        'Check_for_RSAT
        '
        Me.Check_for_RSAT.AutoSize = True
        Me.Check_for_RSAT.Enabled = False
        Me.Check_for_RSAT.Location = New System.Drawing.Point(17, 201)
        Me.Check_for_RSAT.Name = "Check_for_RSAT"
        Me.Check_for_RSAT.Size = New System.Drawing.Size(184, 17)
        Me.Check_for_RSAT.TabIndex = 34
        Me.Check_for_RSAT.Text = "check for missing  &RSAT updates"
        Me.ToolTip1.SetToolTip(Me.Check_for_RSAT, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Check_for_RSAT.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(240, 249)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 13)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "     "
        Me.ToolTip1.SetToolTip(Me.Label17, "(unchecking no jet implemented)")
        '
        'Check_for_VPC
        '
        Me.Check_for_VPC.AutoSize = True
        Me.Check_for_VPC.Enabled = False
        Me.Check_for_VPC.Location = New System.Drawing.Point(17, 247)
        Me.Check_for_VPC.Name = "Check_for_VPC"
        Me.Check_for_VPC.Size = New System.Drawing.Size(176, 17)
        Me.Check_for_VPC.TabIndex = 48
        Me.Check_for_VPC.Text = "check for missing  &VPC updates"
        Me.ToolTip1.SetToolTip(Me.Check_for_VPC, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.Check_for_VPC.UseVisualStyleBackColor = True
        '
        'spsuperseded_NOT_RUN
        '
        Me.spsuperseded_NOT_RUN.AutoSize = True
        Me.spsuperseded_NOT_RUN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spsuperseded_NOT_RUN.ForeColor = System.Drawing.Color.Red
        Me.spsuperseded_NOT_RUN.Location = New System.Drawing.Point(54, 109)
        Me.spsuperseded_NOT_RUN.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.spsuperseded_NOT_RUN.Name = "spsuperseded_NOT_RUN"
        Me.spsuperseded_NOT_RUN.Size = New System.Drawing.Size(245, 20)
        Me.spsuperseded_NOT_RUN.TabIndex = 52
        Me.spsuperseded_NOT_RUN.Text = "OLD RTM foundation parts found"
        Me.ToolTip1.SetToolTip(Me.spsuperseded_NOT_RUN, "Updates superseded by SP1 are not removed")
        '
        'WUA_TEXT
        '
        Me.WUA_TEXT.AutoSize = True
        Me.WUA_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.WUA_TEXT.Location = New System.Drawing.Point(239, 295)
        Me.WUA_TEXT.Name = "WUA_TEXT"
        Me.WUA_TEXT.Size = New System.Drawing.Size(81, 13)
        Me.WUA_TEXT.TabIndex = 54
        Me.WUA_TEXT.Text = "WUA not found"
        Me.ToolTip1.SetToolTip(Me.WUA_TEXT, "Only needed if WSUS is used")
        Me.WUA_TEXT.Visible = False
        '
        'Check_for_ADFS
        '
        Me.Check_for_ADFS.AutoSize = True
        Me.Check_for_ADFS.Enabled = False
        Me.Check_for_ADFS.Location = New System.Drawing.Point(37, 362)
        Me.Check_for_ADFS.Name = "Check_for_ADFS"
        Me.Check_for_ADFS.Size = New System.Drawing.Size(123, 17)
        Me.Check_for_ADFS.TabIndex = 65
        Me.Check_for_ADFS.Text = "check for  ADFS 2.0"
        Me.Check_for_ADFS.UseVisualStyleBackColor = True
        '
        'Check_for_MediaServer
        '
        Me.Check_for_MediaServer.AutoSize = True
        Me.Check_for_MediaServer.Enabled = False
        Me.Check_for_MediaServer.Location = New System.Drawing.Point(37, 385)
        Me.Check_for_MediaServer.Name = "Check_for_MediaServer"
        Me.Check_for_MediaServer.Size = New System.Drawing.Size(140, 17)
        Me.Check_for_MediaServer.TabIndex = 66
        Me.Check_for_MediaServer.Text = "check for  Media Server"
        Me.Check_for_MediaServer.UseVisualStyleBackColor = True
        '
        'Check_for_ServerBPA
        '
        Me.Check_for_ServerBPA.AutoSize = True
        Me.Check_for_ServerBPA.Enabled = False
        Me.Check_for_ServerBPA.Location = New System.Drawing.Point(37, 408)
        Me.Check_for_ServerBPA.Name = "Check_for_ServerBPA"
        Me.Check_for_ServerBPA.Size = New System.Drawing.Size(129, 17)
        Me.Check_for_ServerBPA.TabIndex = 67
        Me.Check_for_ServerBPA.Text = "check for  ServerBPA"
        Me.Check_for_ServerBPA.UseVisualStyleBackColor = True
        '
        'Check_for_ServerAddition
        '
        Me.Check_for_ServerAddition.AutoSize = True
        Me.Check_for_ServerAddition.Enabled = False
        Me.Check_for_ServerAddition.Location = New System.Drawing.Point(17, 339)
        Me.Check_for_ServerAddition.Name = "Check_for_ServerAddition"
        Me.Check_for_ServerAddition.Size = New System.Drawing.Size(173, 17)
        Me.Check_for_ServerAddition.TabIndex = 36
        Me.Check_for_ServerAddition.Text = "check for  ALL &ServerAdditions"
        Me.Check_for_ServerAddition.UseVisualStyleBackColor = True
        '
        'Check_for_WIF
        '
        Me.Check_for_WIF.AutoSize = True
        Me.Check_for_WIF.Enabled = False
        Me.Check_for_WIF.Location = New System.Drawing.Point(17, 270)
        Me.Check_for_WIF.Name = "Check_for_WIF"
        Me.Check_for_WIF.Size = New System.Drawing.Size(175, 17)
        Me.Check_for_WIF.TabIndex = 46
        Me.Check_for_WIF.Text = "check for missing  &WIF updates"
        Me.Check_for_WIF.UseVisualStyleBackColor = True
        '
        'Check_for_ADLDS
        '
        Me.Check_for_ADLDS.AutoSize = True
        Me.Check_for_ADLDS.Enabled = False
        Me.Check_for_ADLDS.Location = New System.Drawing.Point(17, 224)
        Me.Check_for_ADLDS.Name = "Check_for_ADLDS"
        Me.Check_for_ADLDS.Size = New System.Drawing.Size(194, 17)
        Me.Check_for_ADLDS.TabIndex = 33
        Me.Check_for_ADLDS.Text = "check for missing  &AD LDS updates"
        Me.Check_for_ADLDS.UseVisualStyleBackColor = True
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
        Me.UpdateListVersion.TabIndex = 32
        Me.UpdateListVersion.Text = "Update-List-Version"
        Me.UpdateListVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(352, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "BAD :"
        Me.Label14.Visible = False
        '
        'Timer1
        '
        '
        'IE8_TEXT
        '
        Me.IE8_TEXT.AutoSize = True
        Me.IE8_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.IE8_TEXT.Location = New System.Drawing.Point(240, 177)
        Me.IE8_TEXT.Name = "IE8_TEXT"
        Me.IE8_TEXT.Size = New System.Drawing.Size(71, 13)
        Me.IE8_TEXT.TabIndex = 42
        Me.IE8_TEXT.Text = "IE9 not found"
        Me.IE8_TEXT.Visible = False
        '
        'RSAT_TEXT
        '
        Me.RSAT_TEXT.AutoSize = True
        Me.RSAT_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.RSAT_TEXT.Location = New System.Drawing.Point(240, 203)
        Me.RSAT_TEXT.Name = "RSAT_TEXT"
        Me.RSAT_TEXT.Size = New System.Drawing.Size(84, 13)
        Me.RSAT_TEXT.TabIndex = 43
        Me.RSAT_TEXT.Text = "RSAT not found"
        Me.RSAT_TEXT.Visible = False
        '
        'ADLDS_TEXT
        '
        Me.ADLDS_TEXT.AutoSize = True
        Me.ADLDS_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.ADLDS_TEXT.Location = New System.Drawing.Point(240, 226)
        Me.ADLDS_TEXT.Name = "ADLDS_TEXT"
        Me.ADLDS_TEXT.Size = New System.Drawing.Size(94, 13)
        Me.ADLDS_TEXT.TabIndex = 44
        Me.ADLDS_TEXT.Text = "AD LDS not found"
        Me.ADLDS_TEXT.Visible = False
        '
        'WIF_TEXT
        '
        Me.WIF_TEXT.AutoSize = True
        Me.WIF_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.WIF_TEXT.Location = New System.Drawing.Point(240, 272)
        Me.WIF_TEXT.Name = "WIF_TEXT"
        Me.WIF_TEXT.Size = New System.Drawing.Size(75, 13)
        Me.WIF_TEXT.TabIndex = 47
        Me.WIF_TEXT.Text = "WIF not found"
        Me.WIF_TEXT.Visible = False
        '
        'VPC_TEXT
        '
        Me.VPC_TEXT.AutoSize = True
        Me.VPC_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.VPC_TEXT.Location = New System.Drawing.Point(240, 249)
        Me.VPC_TEXT.Name = "VPC_TEXT"
        Me.VPC_TEXT.Size = New System.Drawing.Size(76, 13)
        Me.VPC_TEXT.TabIndex = 49
        Me.VPC_TEXT.Text = "VPC not found"
        Me.VPC_TEXT.Visible = False
        '
        'Timer2
        '
        '
        'Check_for_WUA
        '
        Me.Check_for_WUA.AutoSize = True
        Me.Check_for_WUA.Enabled = False
        Me.Check_for_WUA.Location = New System.Drawing.Point(16, 293)
        Me.Check_for_WUA.Name = "Check_for_WUA"
        Me.Check_for_WUA.Size = New System.Drawing.Size(181, 17)
        Me.Check_for_WUA.TabIndex = 53
        Me.Check_for_WUA.Text = "check for missing  W&UA updates"
        Me.Check_for_WUA.UseVisualStyleBackColor = True
        '
        'Other_Addition_TEXT
        '
        Me.Other_Addition_TEXT.AutoSize = True
        Me.Other_Addition_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.Other_Addition_TEXT.Location = New System.Drawing.Point(372, 201)
        Me.Other_Addition_TEXT.Name = "Other_Addition_TEXT"
        Me.Other_Addition_TEXT.Size = New System.Drawing.Size(124, 13)
        Me.Other_Addition_TEXT.TabIndex = 57
        Me.Other_Addition_TEXT.Text = "no Other Additions found"
        Me.Other_Addition_TEXT.Visible = False
        '
        'Check_for_Other_Addition
        '
        Me.Check_for_Other_Addition.AutoSize = True
        Me.Check_for_Other_Addition.Enabled = False
        Me.Check_for_Other_Addition.Location = New System.Drawing.Point(355, 178)
        Me.Check_for_Other_Addition.Name = "Check_for_Other_Addition"
        Me.Check_for_Other_Addition.Size = New System.Drawing.Size(172, 17)
        Me.Check_for_Other_Addition.TabIndex = 56
        Me.Check_for_Other_Addition.Text = "check for  ALL &other  Additions"
        Me.Check_for_Other_Addition.UseVisualStyleBackColor = True
        '
        'Check_for_WinHelp
        '
        Me.Check_for_WinHelp.AutoSize = True
        Me.Check_for_WinHelp.Enabled = False
        Me.Check_for_WinHelp.Location = New System.Drawing.Point(375, 247)
        Me.Check_for_WinHelp.Name = "Check_for_WinHelp"
        Me.Check_for_WinHelp.Size = New System.Drawing.Size(67, 17)
        Me.Check_for_WinHelp.TabIndex = 58
        Me.Check_for_WinHelp.Text = "WinHelp"
        Me.Check_for_WinHelp.UseVisualStyleBackColor = True
        '
        'Check_for_Fmapi
        '
        Me.Check_for_Fmapi.AutoSize = True
        Me.Check_for_Fmapi.Enabled = False
        Me.Check_for_Fmapi.Location = New System.Drawing.Point(375, 270)
        Me.Check_for_Fmapi.Name = "Check_for_Fmapi"
        Me.Check_for_Fmapi.Size = New System.Drawing.Size(54, 17)
        Me.Check_for_Fmapi.TabIndex = 59
        Me.Check_for_Fmapi.Text = "Fmapi"
        Me.Check_for_Fmapi.UseVisualStyleBackColor = True
        '
        'Check_for_SystemReadiness
        '
        Me.Check_for_SystemReadiness.AutoSize = True
        Me.Check_for_SystemReadiness.Enabled = False
        Me.Check_for_SystemReadiness.Location = New System.Drawing.Point(375, 224)
        Me.Check_for_SystemReadiness.Name = "Check_for_SystemReadiness"
        Me.Check_for_SystemReadiness.Size = New System.Drawing.Size(110, 17)
        Me.Check_for_SystemReadiness.TabIndex = 60
        Me.Check_for_SystemReadiness.Text = "SystemReadiness"
        Me.Check_for_SystemReadiness.UseVisualStyleBackColor = True
        '
        'Check_for_MSAgent
        '
        Me.Check_for_MSAgent.AutoSize = True
        Me.Check_for_MSAgent.Enabled = False
        Me.Check_for_MSAgent.Location = New System.Drawing.Point(375, 293)
        Me.Check_for_MSAgent.Name = "Check_for_MSAgent"
        Me.Check_for_MSAgent.Size = New System.Drawing.Size(70, 17)
        Me.Check_for_MSAgent.TabIndex = 61
        Me.Check_for_MSAgent.Text = "MSAgent"
        Me.Check_for_MSAgent.UseVisualStyleBackColor = True
        '
        'Check_for_NTBackup
        '
        Me.Check_for_NTBackup.AutoSize = True
        Me.Check_for_NTBackup.Enabled = False
        Me.Check_for_NTBackup.Location = New System.Drawing.Point(375, 316)
        Me.Check_for_NTBackup.Name = "Check_for_NTBackup"
        Me.Check_for_NTBackup.Size = New System.Drawing.Size(78, 17)
        Me.Check_for_NTBackup.TabIndex = 62
        Me.Check_for_NTBackup.Text = "NTBackup"
        Me.Check_for_NTBackup.UseVisualStyleBackColor = True
        '
        'Check_for_BrowserChoice
        '
        Me.Check_for_BrowserChoice.AutoSize = True
        Me.Check_for_BrowserChoice.Enabled = False
        Me.Check_for_BrowserChoice.Location = New System.Drawing.Point(375, 339)
        Me.Check_for_BrowserChoice.Name = "Check_for_BrowserChoice"
        Me.Check_for_BrowserChoice.Size = New System.Drawing.Size(97, 17)
        Me.Check_for_BrowserChoice.TabIndex = 63
        Me.Check_for_BrowserChoice.Text = "BrowserChoice"
        Me.Check_for_BrowserChoice.UseVisualStyleBackColor = True
        '
        'Check_for_WinMan
        '
        Me.Check_for_WinMan.AutoSize = True
        Me.Check_for_WinMan.Enabled = False
        Me.Check_for_WinMan.Location = New System.Drawing.Point(375, 408)
        Me.Check_for_WinMan.Name = "Check_for_WinMan"
        Me.Check_for_WinMan.Size = New System.Drawing.Size(143, 17)
        Me.Check_for_WinMan.TabIndex = 64
        Me.Check_for_WinMan.Text = "Management Framework"
        Me.Check_for_WinMan.UseVisualStyleBackColor = True
        '
        'Check_for_ClientBPA
        '
        Me.Check_for_ClientBPA.AutoSize = True
        Me.Check_for_ClientBPA.Enabled = False
        Me.Check_for_ClientBPA.Location = New System.Drawing.Point(375, 385)
        Me.Check_for_ClientBPA.Name = "Check_for_ClientBPA"
        Me.Check_for_ClientBPA.Size = New System.Drawing.Size(73, 17)
        Me.Check_for_ClientBPA.TabIndex = 68
        Me.Check_for_ClientBPA.Text = "ClientBPA"
        Me.Check_for_ClientBPA.UseVisualStyleBackColor = True
        '
        'Check_for_WindowsActivation
        '
        Me.Check_for_WindowsActivation.AutoSize = True
        Me.Check_for_WindowsActivation.Enabled = False
        Me.Check_for_WindowsActivation.Location = New System.Drawing.Point(375, 362)
        Me.Check_for_WindowsActivation.Name = "Check_for_WindowsActivation"
        Me.Check_for_WindowsActivation.Size = New System.Drawing.Size(117, 17)
        Me.Check_for_WindowsActivation.TabIndex = 69
        Me.Check_for_WindowsActivation.Text = "WindowsActivation"
        Me.Check_for_WindowsActivation.UseVisualStyleBackColor = True
        '
        'SystemReadiness_TEXT
        '
        Me.SystemReadiness_TEXT.AutoSize = True
        Me.SystemReadiness_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.SystemReadiness_TEXT.Location = New System.Drawing.Point(518, 226)
        Me.SystemReadiness_TEXT.Name = "SystemReadiness_TEXT"
        Me.SystemReadiness_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.SystemReadiness_TEXT.TabIndex = 70
        Me.SystemReadiness_TEXT.Text = "not found"
        Me.SystemReadiness_TEXT.Visible = False
        '
        'WinMan_TEXT
        '
        Me.WinMan_TEXT.AutoSize = True
        Me.WinMan_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.WinMan_TEXT.Location = New System.Drawing.Point(518, 410)
        Me.WinMan_TEXT.Name = "WinMan_TEXT"
        Me.WinMan_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.WinMan_TEXT.TabIndex = 71
        Me.WinMan_TEXT.Text = "not found"
        Me.WinMan_TEXT.Visible = False
        '
        'WinHelp_TEXT
        '
        Me.WinHelp_TEXT.AutoSize = True
        Me.WinHelp_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.WinHelp_TEXT.Location = New System.Drawing.Point(518, 249)
        Me.WinHelp_TEXT.Name = "WinHelp_TEXT"
        Me.WinHelp_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.WinHelp_TEXT.TabIndex = 72
        Me.WinHelp_TEXT.Text = "not found"
        Me.WinHelp_TEXT.Visible = False
        '
        'Fmapi_TEXT
        '
        Me.Fmapi_TEXT.AutoSize = True
        Me.Fmapi_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.Fmapi_TEXT.Location = New System.Drawing.Point(518, 272)
        Me.Fmapi_TEXT.Name = "Fmapi_TEXT"
        Me.Fmapi_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.Fmapi_TEXT.TabIndex = 73
        Me.Fmapi_TEXT.Text = "not found"
        Me.Fmapi_TEXT.Visible = False
        '
        'MSAgent_TEXT
        '
        Me.MSAgent_TEXT.AutoSize = True
        Me.MSAgent_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.MSAgent_TEXT.Location = New System.Drawing.Point(518, 295)
        Me.MSAgent_TEXT.Name = "MSAgent_TEXT"
        Me.MSAgent_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.MSAgent_TEXT.TabIndex = 74
        Me.MSAgent_TEXT.Text = "not found"
        Me.MSAgent_TEXT.Visible = False
        '
        'NTBackup_TEXT
        '
        Me.NTBackup_TEXT.AutoSize = True
        Me.NTBackup_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.NTBackup_TEXT.Location = New System.Drawing.Point(518, 318)
        Me.NTBackup_TEXT.Name = "NTBackup_TEXT"
        Me.NTBackup_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.NTBackup_TEXT.TabIndex = 75
        Me.NTBackup_TEXT.Text = "not found"
        Me.NTBackup_TEXT.Visible = False
        '
        'BrowserChoice_TEXT
        '
        Me.BrowserChoice_TEXT.AutoSize = True
        Me.BrowserChoice_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.BrowserChoice_TEXT.Location = New System.Drawing.Point(518, 341)
        Me.BrowserChoice_TEXT.Name = "BrowserChoice_TEXT"
        Me.BrowserChoice_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.BrowserChoice_TEXT.TabIndex = 76
        Me.BrowserChoice_TEXT.Text = "not found"
        Me.BrowserChoice_TEXT.Visible = False
        '
        'WindowsActivation_TEXT
        '
        Me.WindowsActivation_TEXT.AutoSize = True
        Me.WindowsActivation_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.WindowsActivation_TEXT.Location = New System.Drawing.Point(518, 364)
        Me.WindowsActivation_TEXT.Name = "WindowsActivation_TEXT"
        Me.WindowsActivation_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.WindowsActivation_TEXT.TabIndex = 77
        Me.WindowsActivation_TEXT.Text = "not found"
        Me.WindowsActivation_TEXT.Visible = False
        '
        'ClientBPA_TEXT
        '
        Me.ClientBPA_TEXT.AutoSize = True
        Me.ClientBPA_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.ClientBPA_TEXT.Location = New System.Drawing.Point(518, 387)
        Me.ClientBPA_TEXT.Name = "ClientBPA_TEXT"
        Me.ClientBPA_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.ClientBPA_TEXT.TabIndex = 78
        Me.ClientBPA_TEXT.Text = "not found"
        Me.ClientBPA_TEXT.Visible = False
        '
        'ADFS_TEXT
        '
        Me.ADFS_TEXT.AutoSize = True
        Me.ADFS_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.ADFS_TEXT.Location = New System.Drawing.Point(239, 364)
        Me.ADFS_TEXT.Name = "ADFS_TEXT"
        Me.ADFS_TEXT.Size = New System.Drawing.Size(101, 13)
        Me.ADFS_TEXT.TabIndex = 79
        Me.ADFS_TEXT.Text = "ADFS 2.0 not found"
        Me.ADFS_TEXT.Visible = False
        '
        'MediaServer_TEXT
        '
        Me.MediaServer_TEXT.AutoSize = True
        Me.MediaServer_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.MediaServer_TEXT.Location = New System.Drawing.Point(240, 387)
        Me.MediaServer_TEXT.Name = "MediaServer_TEXT"
        Me.MediaServer_TEXT.Size = New System.Drawing.Size(118, 13)
        Me.MediaServer_TEXT.TabIndex = 80
        Me.MediaServer_TEXT.Text = "Media Server not found"
        Me.MediaServer_TEXT.Visible = False
        '
        'ServerBPA_TEXT
        '
        Me.ServerBPA_TEXT.AutoSize = True
        Me.ServerBPA_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.ServerBPA_TEXT.Location = New System.Drawing.Point(239, 410)
        Me.ServerBPA_TEXT.Name = "ServerBPA_TEXT"
        Me.ServerBPA_TEXT.Size = New System.Drawing.Size(107, 13)
        Me.ServerBPA_TEXT.TabIndex = 81
        Me.ServerBPA_TEXT.Text = "ServerBPA not found"
        Me.ServerBPA_TEXT.Visible = False
        '
        'ServerAddition_TEXT
        '
        Me.ServerAddition_TEXT.AutoSize = True
        Me.ServerAddition_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.ServerAddition_TEXT.Location = New System.Drawing.Point(239, 341)
        Me.ServerAddition_TEXT.Name = "ServerAddition_TEXT"
        Me.ServerAddition_TEXT.Size = New System.Drawing.Size(126, 13)
        Me.ServerAddition_TEXT.TabIndex = 82
        Me.ServerAddition_TEXT.Text = "no ServerAdditions found"
        Me.ServerAddition_TEXT.Visible = False
        '
        'IE9_TEXT
        '
        Me.IE9_TEXT.AutoSize = True
        Me.IE9_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.IE9_TEXT.Location = New System.Drawing.Point(240, 186)
        Me.IE9_TEXT.Name = "IE9_TEXT"
        Me.IE9_TEXT.Size = New System.Drawing.Size(56, 13)
        Me.IE9_TEXT.TabIndex = 83
        Me.IE9_TEXT.Text = "IE9 found "
        Me.IE9_TEXT.Visible = False
        '
        'AMDCoreParking_TEXT
        '
        Me.AMDCoreParking_TEXT.AutoSize = True
        Me.AMDCoreParking_TEXT.ForeColor = System.Drawing.Color.Blue
        Me.AMDCoreParking_TEXT.Location = New System.Drawing.Point(518, 433)
        Me.AMDCoreParking_TEXT.Name = "AMDCoreParking_TEXT"
        Me.AMDCoreParking_TEXT.Size = New System.Drawing.Size(52, 13)
        Me.AMDCoreParking_TEXT.TabIndex = 85
        Me.AMDCoreParking_TEXT.Text = "not found"
        Me.AMDCoreParking_TEXT.Visible = False
        '
        'Check_for_AMDCoreParking
        '
        Me.Check_for_AMDCoreParking.AutoSize = True
        Me.Check_for_AMDCoreParking.Enabled = False
        Me.Check_for_AMDCoreParking.Location = New System.Drawing.Point(375, 431)
        Me.Check_for_AMDCoreParking.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Check_for_AMDCoreParking.Name = "Check_for_AMDCoreParking"
        Me.Check_for_AMDCoreParking.Size = New System.Drawing.Size(136, 17)
        Me.Check_for_AMDCoreParking.TabIndex = 84
        Me.Check_for_AMDCoreParking.Text = "disable AMD CorePark."
        Me.Check_for_AMDCoreParking.UseVisualStyleBackColor = True
        '
        'Get_Check_Options1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.CancelButton = Me.CANCEL_Button
        Me.ClientSize = New System.Drawing.Size(593, 563)
        Me.Controls.Add(Me.Check_for_AMDCoreParking)
        Me.Controls.Add(Me.AMDCoreParking_TEXT)
        Me.Controls.Add(Me.IE9_TEXT)
        Me.Controls.Add(Me.ServerAddition_TEXT)
        Me.Controls.Add(Me.ServerBPA_TEXT)
        Me.Controls.Add(Me.MediaServer_TEXT)
        Me.Controls.Add(Me.ADFS_TEXT)
        Me.Controls.Add(Me.ClientBPA_TEXT)
        Me.Controls.Add(Me.WindowsActivation_TEXT)
        Me.Controls.Add(Me.BrowserChoice_TEXT)
        Me.Controls.Add(Me.NTBackup_TEXT)
        Me.Controls.Add(Me.MSAgent_TEXT)
        Me.Controls.Add(Me.Fmapi_TEXT)
        Me.Controls.Add(Me.WinHelp_TEXT)
        Me.Controls.Add(Me.WinMan_TEXT)
        Me.Controls.Add(Me.SystemReadiness_TEXT)
        Me.Controls.Add(Me.Check_for_WindowsActivation)
        Me.Controls.Add(Me.Check_for_ClientBPA)
        Me.Controls.Add(Me.Check_for_ServerBPA)
        Me.Controls.Add(Me.Check_for_MediaServer)
        Me.Controls.Add(Me.Check_for_ADFS)
        Me.Controls.Add(Me.Check_for_WinMan)
        Me.Controls.Add(Me.Check_for_BrowserChoice)
        Me.Controls.Add(Me.Check_for_NTBackup)
        Me.Controls.Add(Me.Check_for_MSAgent)
        Me.Controls.Add(Me.Check_for_SystemReadiness)
        Me.Controls.Add(Me.Check_for_Fmapi)
        Me.Controls.Add(Me.Check_for_WinHelp)
        Me.Controls.Add(Me.Other_Addition_TEXT)
        Me.Controls.Add(Me.Check_for_Other_Addition)
        Me.Controls.Add(Me.WUA_TEXT)
        Me.Controls.Add(Me.Check_for_WUA)
        Me.Controls.Add(Me.spsuperseded_NOT_RUN)
        Me.Controls.Add(Me.VPC_TEXT)
        Me.Controls.Add(Me.Check_for_VPC)
        Me.Controls.Add(Me.WIF_TEXT)
        Me.Controls.Add(Me.Check_for_WIF)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ADLDS_TEXT)
        Me.Controls.Add(Me.RSAT_TEXT)
        Me.Controls.Add(Me.IE8_TEXT)
        Me.Controls.Add(Me.Num_of_Bad_Found)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Do_not_ignore_any)
        Me.Controls.Add(Me.Check_for_ServerAddition)
        Me.Controls.Add(Me.Check_for_IE8)
        Me.Controls.Add(Me.Check_for_RSAT)
        Me.Controls.Add(Me.Check_for_ADLDS)
        Me.Controls.Add(Me.UpdateListVersion)
        Me.Controls.Add(Me.MissingPackages)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.DataLinesRef)
        Me.Controls.Add(Me.DataLines)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.FoundationRef)
        Me.Controls.Add(Me.FoundationIn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Outputfilename)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.Filiale)
        Me.Controls.Add(Me.Testlauf)
        Me.Controls.Add(Me.Action_Text)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Update_Link)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Get_Check_Options1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents CANCEL_Button As System.Windows.Forms.Button
    Friend WithEvents Update_Link As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Action_Text As System.Windows.Forms.Label
    Friend WithEvents Testlauf As System.Windows.Forms.Label
    Friend WithEvents Filiale As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Outputfilename As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FoundationIn As System.Windows.Forms.Label
    Friend WithEvents FoundationRef As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataLines As System.Windows.Forms.Label
    Friend WithEvents DataLinesRef As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MissingPackages As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents UpdateListVersion As System.Windows.Forms.Label
    Friend WithEvents Check_for_ADLDS As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_RSAT As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_IE8 As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_ServerAddition As System.Windows.Forms.CheckBox
    Friend WithEvents Do_not_ignore_any As System.Windows.Forms.CheckBox
    Friend WithEvents Num_of_Bad_Found As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents IE8_TEXT As System.Windows.Forms.Label
    Friend WithEvents RSAT_TEXT As System.Windows.Forms.Label
    Friend WithEvents ADLDS_TEXT As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents WIF_TEXT As System.Windows.Forms.Label
    Friend WithEvents Check_for_WIF As System.Windows.Forms.CheckBox
    Friend WithEvents VPC_TEXT As System.Windows.Forms.Label
    Friend WithEvents Check_for_VPC As System.Windows.Forms.CheckBox
    Friend WithEvents spsuperseded_NOT_RUN As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents WUA_TEXT As System.Windows.Forms.Label
    Friend WithEvents Check_for_WUA As System.Windows.Forms.CheckBox
    Friend WithEvents Other_Addition_TEXT As System.Windows.Forms.Label
    Friend WithEvents Check_for_Other_Addition As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_WinHelp As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_Fmapi As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_SystemReadiness As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_MSAgent As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_NTBackup As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_BrowserChoice As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_WinMan As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_ADFS As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_MediaServer As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_ServerBPA As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_ClientBPA As System.Windows.Forms.CheckBox
    Friend WithEvents Check_for_WindowsActivation As System.Windows.Forms.CheckBox
    Friend WithEvents SystemReadiness_TEXT As System.Windows.Forms.Label
    Friend WithEvents WinMan_TEXT As System.Windows.Forms.Label
    Friend WithEvents WinHelp_TEXT As System.Windows.Forms.Label
    Friend WithEvents Fmapi_TEXT As System.Windows.Forms.Label
    Friend WithEvents MSAgent_TEXT As System.Windows.Forms.Label
    Friend WithEvents NTBackup_TEXT As System.Windows.Forms.Label
    Friend WithEvents BrowserChoice_TEXT As System.Windows.Forms.Label
    Friend WithEvents WindowsActivation_TEXT As System.Windows.Forms.Label
    Friend WithEvents ClientBPA_TEXT As System.Windows.Forms.Label
    Friend WithEvents ADFS_TEXT As System.Windows.Forms.Label
    Friend WithEvents MediaServer_TEXT As System.Windows.Forms.Label
    Friend WithEvents ServerBPA_TEXT As System.Windows.Forms.Label
    Friend WithEvents ServerAddition_TEXT As System.Windows.Forms.Label
    Friend WithEvents IE9_TEXT As System.Windows.Forms.Label
    Friend WithEvents AMDCoreParking_TEXT As System.Windows.Forms.Label
    Friend WithEvents Check_for_AMDCoreParking As System.Windows.Forms.CheckBox

End Class

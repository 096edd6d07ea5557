''' <summary>
''' Options dialog shown before output is written: it gathers output-file, copy and updater choices
''' and records the user's answer in the shared flags JaClicked and NeinClicked. Load resets those
''' flags and, unless Testlauf's text begins with "Program End", sets up OpenFile and the
''' output-file checkboxes from Open_in_Excel_possible and Open_in_Notepad_possible. The two
''' output-file checkboxes work as a pair, and each handler keeps OpenFile's text, icon and enabled
''' state in step. The folder boxes are checked against the file system on each text change, and
''' Create_copier enables or disables the whole copy group.
''' </summary>
Public Class Get_Output_Options
    ''' <summary>
    ''' The three Old_ fields keep the copy options' ticks while Create_copier is off, so turning it
    ''' back on restores them; these defaults apply if it was never turned off.
    ''' </summary>
    Private Old_Create_Updater_Checked As Boolean = True
    Private Old_Limit_to_75_Checked As Boolean = True
    Private Old_Download_missing_Checked As Boolean = False
    ''' <summary>
    ''' Normal background of a folder text box, captured on the first text change and shared by both
    ''' boxes, so a box turned red can go back to it.
    ''' </summary>
    Private old_back_color As Color
    ''' <summary>
    ''' Because this starts at 0, a first click on column 0 counts as a repeat click and flips
    ''' ListView1's current Sorting, so None becomes Ascending.
    ''' </summary>
    Private sortColumn As Integer = 0 ' This should be set to zero when sorting by the first item is required by default.
    ''' <summary>
    ''' DialogResult OK ends a modal showing; the flags let code elsewhere read the answer after the
    ''' dialog is gone.
    ''' </summary>
    Private Sub YES_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        JaClicked = True
        NeinClicked = False
        ' If ProgressBar1 is already showing, a repeat click only sets the flags again; otherwise
        ' the output choices are locked and the bar is shown.
        If ProgressBar1.Visible Then
        Else
            OpenFile.Enabled = False
            Create_Outputfile_Excel.Enabled = False
            Create_Outputfile_Notepad.Enabled = False
            ProgressBar1.Visible = True
        End If

    End Sub

    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANCEL_Button.Click
        ' The flags are set before Close so that they are already in place when the dialog closes.
        JaClicked = False
        NeinClicked = True
        Me.Close()
    End Sub

    Private Sub Linklabel_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        ' MelnetiaMediaFire is passed to Process.Start, so the shell opens it with whatever
        ' handler is associated with it.
        Process.Start(MelnetiaMediaFire)
    End Sub

    ''' <summary>
    ''' Mono's ShowDialog disables every open form, and a form hidden after Show() is still open,
    ''' so a second ShowDialog would disable the dialog itself. It is enabled again as it shows;
    ''' on Windows it is enabled already.
    ''' </summary>
    Private Sub Get_Options_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Visible Then Enabled = True
    End Sub

    Private Sub Get_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowOverview.Text = "Show Overview"
        ' With "Program End" in Testlauf, all control setup is skipped and only the flags are
        ' reset below.
        If Testlauf.Text.StartsWith("Program End") Then
            'Do Nothing
        Else
            ' These are getop2's controls, not this form's: its progress and status items are
            ' hidden and its HideOverview is shown.
            With getop2
                .ProgressBar1.Visible = False
                .Action_Text.Visible = False
                .Outputfilename.Visible = False
                .Update_Link.Visible = False
                .HideOverview.Visible = True
            End With
            UpdateListVersion.Text = Melnetia_Update_List_version
            ' OpenFile stays usable as long as at least one of the two viewers is flagged
            ' possible.
            If Not Open_in_Excel_possible And Not Open_in_Notepad_possible Then
                OpenFile.Enabled = False
            Else
                OpenFile.Enabled = True
            End If
            ' Setting these checkboxes raises the CheckedChanged handlers below, which apply the
            ' same text and icon again and may disable OpenFile if the Notepad viewer is not
            ' possible either.
            If Not Open_in_Excel_possible Then
                OpenFile.Text = "&Open BRITENIX-Output File with Notepad"
                OpenFile.Checked = False
                Create_Outputfile_Excel.Enabled = True
                Create_Outputfile_Excel.Checked = False
                Create_Outputfile_Notepad.Checked = True
                Program_to_Open_with_Icon.Image = My.Resources.Notepad
            Else
                Program_to_Open_with_Icon.Image = My.Resources.Excel
            End If
        End If
        ' Reset on each load, so a new showing starts with neither answer recorded.
        JaClicked = False
        NeinClicked = False
    End Sub

    Private Sub Copy_from_dir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_from_dir.TextChanged
        If old_back_color = Nothing Then old_back_color = Copy_from_dir.BackColor
        ' Any text that does not name an existing directory, including empty text, turns the box
        ' red and shows the warning.
        If Not My.Computer.FileSystem.DirectoryExists(Copy_from_dir.Text) Then
            Copy_from_dir.BackColor = Color.Red
            from_folder_not_found.Visible = True
        Else
            Copy_from_dir.BackColor = old_back_color
            from_folder_not_found.Visible = False
        End If

    End Sub

    Private Sub Copy_to_dir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy_to_Dir.TextChanged
        If old_back_color = Nothing Then old_back_color = Copy_to_Dir.BackColor
        If Not My.Computer.FileSystem.DirectoryExists(Copy_to_Dir.Text) Then
            Copy_to_Dir.BackColor = Color.Red
            ' A missing target also clears Create_Updater; a folder that later exists does not
            ' tick it again.
            Create_Updater.Checked = False
            to_folder_not_found.Visible = True
        Else
            Copy_to_Dir.BackColor = old_back_color
            to_folder_not_found.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox toggles its own Checked before Click is raised, so a tick given while Copy_to_Dir
    ''' is missing is taken back at once.
    ''' </summary>
    Private Sub Create_Updater_Click(sender As System.Object, e As System.EventArgs) Handles Create_Updater.Click
        If Not My.Computer.FileSystem.DirectoryExists(Copy_to_Dir.Text) Then
            Create_Updater.Checked = False
            to_folder_not_found.Visible = True
            Copy_to_Dir.BackColor = Color.Red
        Else
            to_folder_not_found.Visible = False
            Copy_to_Dir.BackColor = old_back_color
        End If
    End Sub

    Private Sub Browse_Copy_from_Dir_Click(sender As System.Object, e As System.EventArgs) Handles Browse_Copy_from_Dir.Click
        Dim FolderBrowserDialog1 = New FolderBrowserDialog
        Dim dir_select As String
        With FolderBrowserDialog1
            .ShowNewFolderButton = False
            ' The browser opens at the current folder only when that folder exists.
            If My.Computer.FileSystem.DirectoryExists(Copy_from_dir.Text) Then
                .SelectedPath = Copy_from_dir.Text
            End If
            .Description = "Select the <windows update repository> folder"
            ' The text changes only on OK with a non-empty path; Cancel keeps the old text.
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                If Not .SelectedPath = "" Then
                    Copy_from_dir.Text = .SelectedPath
                End If
            End If
        End With
        ' Setting the same text again raises no TextChanged, so clearing and restoring it forces
        ' the folder check to run even when the chosen path equals the old one.
        dir_select = Copy_from_dir.Text
        Copy_from_dir.Text = ""
        Copy_from_dir.Text = dir_select
    End Sub

    Private Sub Browse_Copy_to_Dir_Click(sender As System.Object, e As System.EventArgs) Handles Browse_Copy_to_Dir.Click
        Dim FolderBrowserDialog1 = New FolderBrowserDialog
        Dim dir_select As String
        ' Saved before browsing because clearing the text unchecks Create_Updater.
        Dim updater_checked As Boolean = Create_Updater.Checked
        With FolderBrowserDialog1
            .ShowNewFolderButton = True
            If My.Computer.FileSystem.DirectoryExists(Copy_to_Dir.Text) Then
                .SelectedPath = Copy_to_Dir.Text
            End If
            .Description = "Select the folder where the updates from the repository are copied to"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                If Not .SelectedPath = "" Then
                    Copy_to_Dir.Text = ""
                    Copy_to_Dir.Text = .SelectedPath
                End If
            End If
        End With
        ' Same re-fire as in the repository browser: it refreshes the folder check. The empty text
        ' unchecks Create_Updater, so a folder that exists gets the user's choice back.
        dir_select = Copy_to_Dir.Text
        Copy_to_Dir.Text = ""
        Copy_to_Dir.Text = dir_select
        If My.Computer.FileSystem.DirectoryExists(dir_select) Then Create_Updater.Checked = updater_checked

    End Sub

    Private Sub ShowOverview_Click(sender As System.Object, e As System.EventArgs) Handles ShowOverview.Click
        ' The button text is the only state kept: "Show Overview" means getop1 and getop2 are
        ' hidden.
        If ShowOverview.Text = "Show Overview" Then
            ShowOverview.Text = "Hide Overview"
            getop1.Show()
            getop2.Show()
            Me.Show()
        Else
            ShowOverview.Text = "Show Overview"
            getop1.Hide()
            getop2.Hide()
        End If
    End Sub
    ''' <summary>
    ''' This handler and the one for the other checkbox mirror each other: ticking one unticks the
    ''' other, and unticking one ticks the other, so one of the pair stays ticked. The nested call
    ''' ends because setting Checked to its current value raises no event. For example, unticking
    ''' Notepad ticks Excel, whose handler leaves Notepad alone and sets the Excel text; this
    ''' handler then sets that text again.
    ''' </summary>
    Private Sub Create_Outputfile_Notepad_CheckedChanged(sender As Object, e As EventArgs) Handles Create_Outputfile_Notepad.CheckedChanged
        If Create_Outputfile_Notepad.Checked Then
            Create_Outputfile_Excel.Checked = False
            OpenFile.Text = "&Open BRITENIX-Output File with Notepad"
            Program_to_Open_with_Icon.Image = My.Resources.Notepad
            ' When the chosen viewer is flagged not possible, OpenFile is unticked and disabled so
            ' it cannot stay ticked for that viewer.
            If Not Open_in_Notepad_possible Then
                OpenFile.Checked = False
                OpenFile.Enabled = False
            Else
                OpenFile.Enabled = True
            End If
        Else
            Create_Outputfile_Excel.Checked = True
            OpenFile.Text = "&Open BRITENIX-Output File with Excel"
            Program_to_Open_with_Icon.Image = My.Resources.Excel
            If Not Open_in_Excel_possible Then
                OpenFile.Checked = False
                OpenFile.Enabled = False
            Else
                OpenFile.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the Notepad handler, with the roles reversed.
    ''' </summary>
    Private Sub Create_Outputfile_Excel_CheckedChanged(sender As Object, e As EventArgs) Handles Create_Outputfile_Excel.CheckedChanged
        If Create_Outputfile_Excel.Checked Then
            Create_Outputfile_Notepad.Checked = False
            OpenFile.Text = "&Open BRITENIX-Output File with Excel"
            Program_to_Open_with_Icon.Image = My.Resources.Excel
            If Not Open_in_Excel_possible Then
                OpenFile.Checked = False
                OpenFile.Enabled = False
            Else
                OpenFile.Enabled = True
            End If
        Else
            Create_Outputfile_Notepad.Checked = True
            OpenFile.Text = "&Open BRITENIX-Output File with Notepad"
            Program_to_Open_with_Icon.Image = My.Resources.Notepad
            If Not Open_in_Notepad_possible Then
                OpenFile.Checked = False
                OpenFile.Enabled = False
            Else
                OpenFile.Enabled = True
            End If
        End If
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' For example, if column 2 is ascending, another click on 2 sorts it descending, and a
        ' click on column 3 always starts ascending.
        Dim new_sort_order As System.Windows.Forms.SortOrder
        Dim old_sort_order As System.Windows.Forms.SortOrder = ListView1.Sorting

        ' Get the new sorting column.
        If (e.Column <> sortColumn) Then
            ' New column. Sort ascending.
            sortColumn = e.Column

            new_sort_order = SortOrder.Ascending
            ' A Descending old order makes the two Sorting assignments below differ, so ListView1
            ' re-sorts with the new comparer even when Sorting was already Ascending.
            old_sort_order = SortOrder.Descending
        Else
            ' See if this column is already sorted.
            If old_sort_order = System.Windows.Forms.SortOrder.Ascending Then
                new_sort_order = System.Windows.Forms.SortOrder.Descending
            Else
                new_sort_order = System.Windows.Forms.SortOrder.Ascending
            End If
        End If

        ' Display the new sort order.
        ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, new_sort_order)

        ' Set ListView Sorting Order to the old order first to force a resort
        ListView1.Sorting = old_sort_order
        ' Set ListView Sorting back to the current new Sort Order
        ListView1.Sorting = new_sort_order

    End Sub

    Private Sub Create_copier_CheckedChanged(sender As Object, e As EventArgs) Handles Create_copier.CheckedChanged
        ' Unticking saves each option's tick and then clears it, so the options read off while the
        ' group is disabled; ticking again brings the saved values back. For example, a ticked
        ' Limit_to_75 is saved as True and cleared, then ticked again when Create_copier is turned
        ' back on.
        If Not Create_copier.Checked Then
            Copy_from_dir.Enabled = False
            Copy_to_Dir.Enabled = False
            Browse_Copy_from_Dir.Enabled = False
            Browse_Copy_to_Dir.Enabled = False
            Create_Updater.Enabled = False
            Old_Create_Updater_Checked = Create_Updater.Checked
            Create_Updater.Checked = False
            Limit_to_75.Enabled = False
            Old_Limit_to_75_Checked = Limit_to_75.Checked
            Limit_to_75.Checked = False
            Download_missing_updates.Enabled = False
            Old_Download_missing_Checked = Download_missing_updates.Checked
            Download_missing_updates.Checked = False
        Else
            Copy_from_dir.Enabled = True
            Copy_to_Dir.Enabled = True
            Browse_Copy_from_Dir.Enabled = True
            Browse_Copy_to_Dir.Enabled = True
            Create_Updater.Enabled = True
            ' The restore does not look at Copy_to_Dir again; only the text handlers and
            ' Create_Updater's click do that.
            Create_Updater.Checked = Old_Create_Updater_Checked
            Limit_to_75.Enabled = True
            Limit_to_75.Checked = Old_Limit_to_75_Checked
            Download_missing_updates.Enabled = True
            Download_missing_updates.Checked = Old_Download_missing_Checked
        End If
    End Sub

End Class

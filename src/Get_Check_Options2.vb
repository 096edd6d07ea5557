''' <summary>
''' Collects the cleanup options: the superseded, forced-LDR and GDR/LDR switches and one
''' keep-or-remove checkbox per package category, each paired with a count label. Load greys out
''' categories that do not apply to the current foundation and restores the boxes from shared module
''' flags. Checkbox handlers rebuild tooltips and keep two dependent boxes in step with their
''' parents: GDR/LDR needs superseded and BF, remoteFX needs Hyper-V. The Old_ fields remember a
''' dependent box's choice while it is forced off. OK and Cancel report back through JaClicked,
''' NeinClicked and the Check_for_ flags, and two timers blink warning labels.
''' </summary>
Public Class Get_Check_Options2

    ''' <summary>
    ''' Check_GDR_LDR's value saved at the moment it is forced off, so re-enabling restores the
    ''' user's choice rather than False.
    ''' </summary>
    Private Old_Check_GDR_LDR_Checked As Boolean
    ''' <summary>
    ''' remoteFX's value saved when Hyper-V is unchecked, restored when Hyper-V is checked again on
    ''' W2008R2.
    ''' </summary>
    Private Old_remoteFX_Checked As Boolean

    Private Sub YES_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Under ShowDialog this makes the dialog return OK once the handler ends; the shared flags
        ' below are still written first.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        JaClicked = True
        NeinClicked = False
        Check_for_superseded = CheckBox_superseded.Checked
        Check_for_GDR_if_LDR_present = Check_GDR_LDR.Checked
        ' A visible progress bar means its widgets are hidden; otherwise the three option boxes
        ' are locked so the confirmed choices cannot be changed afterwards.
        If ProgressBar1.Visible = True Then
            ProgressBar1.Visible = False
            Action_Text.Visible = False
            Outputfilename.Visible = False
        Else
            CheckBox_superseded.Enabled = False
            CheckBox_BF.Enabled = False
            Check_GDR_LDR.Enabled = False

        End If

    End Sub

    Private Sub No_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CANCEL_Button.Click
        ' Cancel leaves Check_for_superseded and Check_for_GDR_if_LDR_present untouched, so the
        ' caller keeps the previous values.
        JaClicked = False
        NeinClicked = True
        Me.Close()
    End Sub

    Private Sub Linklabel_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Update_Link.Click

        ' Process.Start hands the stored target to the shell, which opens it with its default
        ' handler.
        System.Diagnostics.Process.Start(MelnetiaMediaFire)
    End Sub

    Private Sub CheckBox_superseded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_superseded.CheckedChanged

        ' GDR/LDR is usable only when superseded and BF are both checked. Example: GDR/LDR
        ' checked, user unchecks superseded: Old becomes True and the box is cleared; checking
        ' superseded again restores True.
        If CheckBox_superseded.Checked = True And CheckBox_BF.Checked = True Then
            Check_GDR_LDR.Enabled = True
            Check_GDR_LDR.Checked = Old_Check_GDR_LDR_Checked
        Else
            Check_GDR_LDR.Enabled = False
            ' The save must come before clearing the box, otherwise Old would always hold False.
            Old_Check_GDR_LDR_Checked = Check_GDR_LDR.Checked
            Check_GDR_LDR.Checked = False
        End If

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

        Call Update_Tooltips()
        ' Mid(…,1,8) takes the first eight characters; when they read "Overview", every setting
        ' below is skipped and only the flags are reset and getop1 shown.
        If Mid(Testlauf.Text, 1, 8) = "Overview" Then
            ' no LOG-Output
        Else
            ' These widgets are hidden on the getop1 instance, not through Me.
            With getop1
                .ProgressBar1.Visible = False
                .Action_Text.Visible = False
                .Outputfilename.Visible = False
                .Update_Link.Visible = False
            End With



            ' Each block below marks a category that does not apply: red count label, disabled and
            ' unchecked box. Unchecking raises that box's CheckedChanged handler, which rewrites
            ' its tooltips.
            If FoundationTypeInp = W2008R2CORE Then
                MSMQ_NUM.ForeColor = Color.Red
                USE_MSMQ.Enabled = False
                USE_MSMQ.Checked = False

            End If
            ' WMP stays available only for WHS2011, WSS2008 or any client foundation.
            If Not (FoundationTypeInp = WHS2011 Or FoundationTypeInp = WSS2008 Or Foundation_is_Client) Then
                WMP_NUM.ForeColor = Color.Red
                USE_WMP.Enabled = False
                USE_WMP.Checked = False
            End If
            If Not Foundation_is_Embedded Then
                Embedded_NUM.ForeColor = Color.Red
                USE_Embedded.Enabled = False
                USE_Embedded.Checked = False
            End If

            ' Either condition alone blocks the VM driver category.
            If Foundation_is_Domain_Controller_Possible Or VPC_is_installed Then
                VMdriver_NUM.ForeColor = Color.Red
                USE_VMdriver.Enabled = False
                USE_VMdriver.Checked = False

            End If
            If Not (FoundationTypeInp = W2008R2CORE Or FoundationTypeInp = W2008R2) Then
                Cluster_NUM.ForeColor = Color.Red
                USE_Cluster.Enabled = False
                USE_Cluster.Checked = False

            End If
            ' Hyper-V runs before the remoteFX block; unchecking Hyper-V here triggers
            ' USE_HyperV_CheckedChanged, which also disables remoteFX and saves its state.
            If Not (FoundationTypeInp = W2008R2CORE Or FoundationTypeInp = W2008R2 Or FoundationTypeInp = WMS2011) Then
                HyperV_NUM.ForeColor = Color.Red
                USE_HyperV.Enabled = False
                USE_HyperV.Checked = False

            End If

            ' remoteFX is available only on W2008R2; elsewhere it stays locked even if Hyper-V is
            ' checked later.
            If FoundationTypeInp <> W2008R2 Then
                remoteFX_NUM.ForeColor = Color.Red
                USE_remoteFX.Enabled = False
                USE_remoteFX.Checked = False

            End If

            ' Setting Checked can raise CheckBox_superseded_CheckedChanged, which may enable Check_GDR_LDR. The next two
            ' lines then reset Enabled, so they must stay after this one.
            CheckBox_superseded.Checked = Check_for_superseded
            Check_GDR_LDR.Enabled = Check_for_superseded
            ' Net effect: GDR/LDR ends enabled only if superseded is on, its box is enabled, and
            ' BF is checked.
            If Not CheckBox_superseded.Enabled Or Not CheckBox_BF.Checked Then
                Check_GDR_LDR.Enabled = False
            End If


            ' Shows the update-list version that the superseded tooltip below also quotes.
            UpdateListVersion.Text = Melnetia_Update_List_version

            ToolTip1.SetToolTip(CheckBox_superseded, "An update's 'superseded'/'current' state is determined form Melnetia's " & Melnetia_Update_List_version & ".xlsm" & vbNewLine & vbNewLine & "If you check this box all those updates will be marked as removable.")
            spsuperseded_NOT_RUN.Visible = RTM_FILES_FOUND

            Select Case FoundationTypeInp
                Case W2008R2CORE
                Case W2008R2, WMS2011
                Case SBS2011
                Case WSS2008
                Case WHS2011
            End Select

            ' Runs after the locking blocks, so on a server it checks VMdriver even if the block
            ' above disabled that box.
            If Foundation_is_Server Then
                USE_GroupP.Checked = True
                USE_VMdriver.Checked = True

            End If

        End If
        ' Both flags start False on each load, so a caller sees neither button pressed until one
        ' is clicked.
        JaClicked = False
        NeinClicked = False

        ' Shown modelessly, and only when hidden, so a second Load does not call Show on an open
        ' form.
        If getop1.Visible = False Then
            getop1.Show()
        End If
    End Sub


    ''' <summary>
    ''' Any non-empty text starts the blinking. Empty text stops it and hides both the label and its
    ''' caption.
    ''' </summary>
    Private Sub Num_of_Bad_Found_TextChanged(sender As System.Object, e As System.EventArgs) Handles Num_of_Bad_Found.TextChanged
        If Num_of_Bad_Found.Text <> "" Then
            ' The first tick comes one second after the text appears.
            Timer1.Interval = 1000
            Timer1.Start()
            Label14.Visible = True
            Num_of_Bad_Found.Visible = True
        Else
            Timer1.Stop()
            Label14.Visible = False
            Num_of_Bad_Found.Visible = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Trace: a tick while visible sets 100 ms and hides the label, and the next tick sets 1000
        ' ms and shows it, so the label is on about one second and off about a tenth.
        If Num_of_Bad_Found.Text <> "" Then
            If Num_of_Bad_Found.Visible = True Then
                Timer1.Interval = 100
            Else : Timer1.Interval = 1000
            End If
            If Num_of_Bad_Found.Text <> "" Then
                Num_of_Bad_Found.Visible = Not Num_of_Bad_Found.Visible
            End If

        End If
    End Sub

    ''' <summary>
    ''' Blinking starts only when the text changes. Load sets the label's visibility but does not
    ''' start Timer2.
    ''' </summary>
    Private Sub spsuperseded_NOT_RUN_TextChanged(sender As Object, e As System.EventArgs) Handles spsuperseded_NOT_RUN.TextChanged
        ' Whether blinking starts depends only on RTM_FILES_FOUND, not on the new text; when False
        ' the label is hidden and the timer stopped.
        If RTM_FILES_FOUND Then
            Timer2.Start()
            Timer2.Interval = 1000
            spsuperseded_NOT_RUN.Visible = True
        Else : spsuperseded_NOT_RUN.Visible = False
            Timer2.Stop()
        End If

    End Sub
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' Same rhythm as Timer1: visible about 1000 ms, hidden about 100 ms; when RTM_FILES_FOUND
        ' is False the label is left as it is.
        If RTM_FILES_FOUND Then
            If spsuperseded_NOT_RUN.Visible = True Then
                Timer2.Interval = 100
            Else : Timer2.Interval = 1000
            End If
            spsuperseded_NOT_RUN.Visible = Not spsuperseded_NOT_RUN.Visible
        End If
    End Sub

    Private Sub USE_BF_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_BF.CheckedChanged
        Set_Tooltip_text("'forced LDR install'", BF_NUM, CheckBox_BF.Checked, CheckBox_BF)

        ' Same gating as the superseded handler, so either parent box can disable or restore
        ' GDR/LDR.
        If CheckBox_superseded.Checked = True And CheckBox_BF.Checked = True Then
            Check_GDR_LDR.Enabled = True
            Check_GDR_LDR.Checked = Old_Check_GDR_LDR_Checked
        Else
            Check_GDR_LDR.Enabled = False
            Old_Check_GDR_LDR_Checked = Check_GDR_LDR.Checked
            Check_GDR_LDR.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' This and the following category handlers only refresh the tooltips of their box and count
    ''' label.
    ''' </summary>
    Private Sub USE_IIS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_IIS.CheckedChanged
        Set_Tooltip_text("IIS", IIS_NUM, USE_IIS.Checked, USE_IIS)

    End Sub

    Private Sub USE_MSMQ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_MSMQ.CheckedChanged
        Set_Tooltip_text("MSMQ", MSMQ_NUM, USE_MSMQ.Checked, USE_MSMQ)

    End Sub

    Private Sub USE_NFS_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_NFS.CheckedChanged
        Set_Tooltip_text("NFS", NFS_NUM, USE_NFS.Checked, USE_NFS)

    End Sub

    Private Sub USE_SNMP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_SNMP.CheckedChanged
        Set_Tooltip_text("SNMP", SNMP_NUM, USE_SNMP.Checked, USE_SNMP)

    End Sub

    Private Sub USE_SUA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_SUA.CheckedChanged
        Set_Tooltip_text("SUA", SUA_NUM, USE_SUA.Checked, USE_SUA)

    End Sub

    Private Sub USE_GroupP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_GroupP.CheckedChanged
        Set_Tooltip_text("GroupPolicy", GroupP_NUM, USE_GroupP.Checked, USE_GroupP)

    End Sub
    Private Sub USE_VMdriver_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_VMdriver.CheckedChanged
        Set_Tooltip_text("VMdriver", VMdriver_NUM, USE_VMdriver.Checked, USE_VMdriver)

    End Sub
    Private Sub USE_Cluster_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_Cluster.CheckedChanged
        Set_Tooltip_text("Cluster", Cluster_NUM, USE_Cluster.Checked, USE_Cluster)

    End Sub
    Private Sub USE_HyperV_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_HyperV.CheckedChanged
        Set_Tooltip_text("Hyper-V", HyperV_NUM, USE_HyperV.Checked, USE_HyperV)
        ' remoteFX stays locked where Load blocked it (any foundation but type 1).
        If USE_HyperV.Checked = True And FoundationTypeInp = W2008R2 Then
            USE_remoteFX.Enabled = True
            USE_remoteFX.Checked = Old_remoteFX_Checked
        Else
            ' Save before clearing; Load's unchecking of Hyper-V also reaches this branch, so
            ' Old_remoteFX_Checked holds remoteFX's value from before Load cleared it.
            USE_remoteFX.Enabled = False
            Old_remoteFX_Checked = USE_remoteFX.Checked
            USE_remoteFX.Checked = False
        End If

    End Sub
    Private Sub USE_remoteFX_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_remoteFX.CheckedChanged
        Set_Tooltip_text("remoteFX", remoteFX_NUM, USE_remoteFX.Checked, USE_remoteFX)

    End Sub
    Private Sub USE_WMP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_WMP.CheckedChanged
        Set_Tooltip_text("WMPNetworkShare / MediaCenter", WMP_NUM, USE_WMP.Checked, USE_WMP)

    End Sub
    Private Sub USE_Embedded_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_Embedded.CheckedChanged
        Set_Tooltip_text("Embedded", Embedded_NUM, USE_Embedded.Checked, USE_Embedded)

    End Sub
    Private Sub USE_Driver_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_Driver.CheckedChanged
        Set_Tooltip_text("Driver", Driver_NUM, USE_Driver.Checked, USE_Driver)

    End Sub
    Private Sub USE_NoCat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles USE_NoCat.CheckedChanged
        Set_Tooltip_text("'No Category'", NoCat_NUM, USE_NoCat.Checked, USE_NoCat)

    End Sub
    ''' <summary>
    ''' The label tooltip wording follows ShowTotal.Text, where "Show Details" means totals are on
    ''' screen. The checkbox tooltip describes the current state and then what toggling would do.
    ''' For example, "IIS" with checked=True gives "This box is checked, BRITENIX will use IIS
    ''' packages!", a blank line, and then "If you uncheck this box, all IIS packages will be marked
    ''' as removable." Without a checkbox, only the label tooltip is set.
    ''' </summary>
    Private Sub Set_Tooltip_text(ByVal text As String, ByRef label As Label, Optional ByVal checked As Boolean = False, Optional ByRef checkbox As CheckBox = Nothing)
        ' Exact match only; any other caption, including "Show Totals", gives the "found in
        ' InputFile" wording.
        If ShowTotal.Text = "Show Details" Then
            ToolTip1.SetToolTip(label, text & " packages remaining after cleanup")
        Else
            ToolTip1.SetToolTip(label, text & " packages found in InputFile  +added -removed")
        End If
        ' Label-only calls, such as those for superseded and GDR/LDR in Update_Tooltips, stop
        ' here.
        If checkbox Is Nothing Then
            Exit Sub
        End If
        Dim onStateTxt, offStateTxt As String
        ' The first text describes the current state and the second what toggling would do, joined
        ' by a blank line.
        If checked Then
            offStateTxt = "If you uncheck this box, all " & text & " packages will be marked as removable."
            onStateTxt = "This box is checked, BRITENIX will use " & text & " packages!"

        Else
            onStateTxt = "This box is unchecked, all " & text & " packages will be marked as removable."
            offStateTxt = "If you check this box, BRITENIX will use " & text & " packages!"

        End If
        ToolTip1.SetToolTip(checkbox, onStateTxt & vbNewLine & vbNewLine & offStateTxt)
    End Sub
    ''' <summary>
    ''' Rebuilds every tooltip from the current checkbox states; Load calls it before any box is
    ''' changed, and ShowTotal_Click after the caption flips.
    ''' </summary>
    Private Sub Update_Tooltips()
        Set_Tooltip_text("superseded", Superseded_NUM)
        Set_Tooltip_text("'forced LDR install'", BF_NUM, CheckBox_BF.Checked, CheckBox_BF)

        Set_Tooltip_text("GDR/LDR", GDRLDR_NUM)
        Set_Tooltip_text("IIS", IIS_NUM, USE_IIS.Checked, USE_IIS)
        Set_Tooltip_text("MSMQ", MSMQ_NUM, USE_MSMQ.Checked, USE_MSMQ)
        Set_Tooltip_text("NFS", NFS_NUM, USE_NFS.Checked, USE_NFS)

        Set_Tooltip_text("SNMP", SNMP_NUM, USE_SNMP.Checked, USE_SNMP)
        Set_Tooltip_text("SUA", SUA_NUM, USE_SUA.Checked, USE_SUA)
        Set_Tooltip_text("GroupPolicy", GroupP_NUM, USE_GroupP.Checked, USE_GroupP)
        Set_Tooltip_text("WMPNetworkShare / MediaCenter", WMP_NUM, USE_WMP.Checked, USE_WMP)
        Set_Tooltip_text("Embedded", Embedded_NUM, USE_Embedded.Checked, USE_Embedded)

        Set_Tooltip_text("Cluster", Cluster_NUM, USE_Cluster.Checked, USE_Cluster)
        Set_Tooltip_text("Hyper-V", HyperV_NUM, USE_HyperV.Checked, USE_HyperV)
        Set_Tooltip_text("remotFX", remoteFX_NUM, USE_remoteFX.Checked, USE_remoteFX)
        Set_Tooltip_text("VMdriver", VMdriver_NUM, USE_VMdriver.Checked, USE_VMdriver)
        Set_Tooltip_text("Driver", Driver_NUM, USE_Driver.Checked, USE_Driver)
        Set_Tooltip_text("'No Category'", NoCat_NUM, USE_NoCat.Checked, USE_NoCat)

    End Sub
    Private Sub ShowTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTotal.Click
        ' The caption must flip before Update_Tooltips, because Set_Tooltip_text reads it to
        ' choose the label wording; MainProgram.show_counters is then called.
        If ShowTotal.Text = "Show Totals" Then
            ShowTotal.Text = "Show Details"
        Else : ShowTotal.Text = "Show Totals"
        End If

        Update_Tooltips()

        MainProgram.show_counters()
    End Sub


    Private Sub HideOverview_Click(sender As System.Object, e As System.EventArgs) Handles HideOverview.Click
        ' Hides both forms without closing them, and resets the getout caption so that button
        ' offers to show the overview again.
        MainProgram.getop1.Hide()
        Me.Hide()
        getout.ShowOverview.Text = "Show Overview"

    End Sub
End Class

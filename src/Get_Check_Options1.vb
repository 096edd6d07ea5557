''' <summary>
''' A dialog that shows, for each optional component, whether it was detected, and lets the user
''' choose which ones to search updates for. Three master boxes can force whole groups of boxes on.
''' On load it works out per-box *_change_possible flags from FoundationTypeInp and
''' Foundation_is_Embedded. Then the three Set_Standard_Values routines reset the boxes, label
''' texts, colors and tooltips from the *_is_installed values. Checking a master box saves its group
''' into the OLD_* fields, resets the group, then checks and locks each box whose flag allows it;
''' unchecking resets the group and restores the saved states. Because setting Checked raises
''' CheckedChanged, a change to one master box sets off the handlers of the master boxes inside its
''' group.
''' </summary>
Public Class Get_Check_Options1
    ''' <summary>
    ''' Saved state of Check_for_IE8, taken by Do_not_ignore_any_click just before it forces its
    ''' group on and written back when that box is unchecked. Like every OLD_* field it starts as
    ''' False and means nothing until its master box has been checked once.
    ''' </summary>
    Dim OLD_Check_for_IE8_Checked As Boolean
    Dim OLD_Check_for_RSAT_Checked As Boolean
    Dim OLD_Check_for_ADLDS_Checked As Boolean
    Dim OLD_Check_for_VPC_Checked As Boolean
    Dim OLD_Check_for_WIF_Checked As Boolean
    Dim OLD_Check_for_WUA_Checked As Boolean
    ''' <summary>
    ''' Saved by Do_not_ignore_any_click, not by Other_Addition_click, because
    ''' Check_for_Other_Addition is itself a member of the first group.
    ''' </summary>
    Dim OLD_Check_for_Other_Addition_Checked As Boolean
    ''' <summary>
    ''' Lines from here down to the WinMan field are saved and restored by Other_Addition_click for
    ''' the ten boxes of the other-additions group.
    ''' </summary>
    Dim OLD_Check_for_SystemReadiness_Checked As Boolean
    Dim OLD_Check_for_WinHelp_Checked As Boolean
    Dim OLD_Check_for_Fmapi_Checked As Boolean
    Dim OLD_Check_for_MSAgent_Checked As Boolean
    Dim OLD_Check_for_NTBackup_Checked As Boolean
    Dim OLD_Check_for_BrowserChoice_Checked As Boolean
    Dim OLD_Check_for_AMDCoreParking_Checked As Boolean
    Dim OLD_Check_for_WindowsActivation_Checked As Boolean
    Dim OLD_Check_for_ClientBPA_Checked As Boolean
    Dim OLD_Check_for_WinMan_Checked As Boolean
    ''' <summary>
    ''' Saved by Do_not_ignore_any_click together with the first group. It is not saved by
    ''' Server_Addition_click, which only handles the three fields that follow.
    ''' </summary>
    Dim OLD_Check_for_Server_Addition_Checked As Boolean
    ''' <summary>
    ''' The ADFS, MediaServer and ServerBPA snapshots belong to Server_Addition_click.
    ''' </summary>
    Dim OLD_Check_for_ADFS_Checked As Boolean
    Dim OLD_Check_for_MediaServer_Checked As Boolean
    Dim OLD_Check_for_ServerBPA_Checked As Boolean
    ''' <summary>
    ''' Each *_change_possible flag says whether a master box may force its box checked and later
    ''' restore it. All start False and are assigned in Get_Options_Load. The three server flags
    ''' also decide, in Set_Standard_Values_ServerAdditions, whether an undetected box stays
    ''' enabled.
    ''' </summary>
    Dim RSAT_change_possible As Boolean = False
    Dim ADLDS_change_possible As Boolean = False
    Dim VPC_change_possible As Boolean = False
    Dim WIF_change_possible As Boolean = False
    Dim WUA_change_possible As Boolean = False
    Dim Other_Addition_change_possible As Boolean = False
    Dim SystemReadiness_change_possible As Boolean = False
    Dim WinHelp_change_possible As Boolean = False
    Dim Fmapi_change_possible As Boolean = False
    Dim MSAgent_change_possible As Boolean = False
    Dim NTBackup_change_possible As Boolean = False
    Dim BrowserChoice_change_possible As Boolean = False
    Dim AMDCoreParking_change_possible As Boolean = False
    Dim WindowsActivation_change_possible As Boolean = False
    Dim ClientBPA_change_possible As Boolean = False
    Dim WinMan_change_possible As Boolean = False
    ''' <summary>
    ''' Gates whether Do_not_ignore_any may force Check_for_ServerAddition on. The Select Case in
    ''' Get_Options_Load sets it True for the server types and False for the W7 types.
    ''' </summary>
    Dim Server_Addition_change_possible As Boolean = False
    Dim ADFS_change_possible As Boolean = False
    Dim MediaServer_change_possible As Boolean = False
    Dim ServerBPA_change_possible As Boolean = False

    ''' <summary>
    ''' Setting DialogResult on a form shown with ShowDialog closes that form. JaClicked and
    ''' NeinClicked are declared outside this class and record which button ended the dialog.
    ''' </summary>
    Private Sub YES_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        JaClicked = True
        NeinClicked = False
        ' The empty branch means ProgressBar1 is visible after every click, whatever its state
        ' before.
        If ProgressBar1.Visible Then
        Else
            ProgressBar1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Close without setting DialogResult; a form shown with ShowDialog then reports Cancel.
    ''' NeinClicked is left True so the caller can tell this path apart.
    ''' </summary>
    Private Sub No_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANCEL_Button.Click
        JaClicked = False
        NeinClicked = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Process.Start passes MelnetiaMediaFire to the shell, so it opens with whatever program is
    ''' registered for it.
    ''' </summary>
    Private Sub Linklabel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_Link.Click 'linklabel betätigt?
        System.Diagnostics.Process.Start(MelnetiaMediaFire)
    End Sub
    ''' <summary>
    ''' The master box for the first group: IE8, RSAT, ADLDS, VPC, WIF, WUA and the two addition
    ''' master boxes. Checking it saves those eight states, resets them to detection, then checks
    ''' and disables every box its flag allows. Unchecking resets them and restores the saved
    ''' states.
    ''' </summary>
    Private Sub Do_not_ignore_any_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Do_not_ignore_any.CheckedChanged
        If Do_not_ignore_any.Checked Then
            ' The snapshot must come before Set_Standard_Values, which would otherwise overwrite
            ' the states the user chose.
            OLD_Check_for_IE8_Checked = Me.Check_for_IE8.Checked
            OLD_Check_for_RSAT_Checked = Me.Check_for_RSAT.Checked
            OLD_Check_for_ADLDS_Checked = Me.Check_for_ADLDS.Checked
            OLD_Check_for_VPC_Checked = Me.Check_for_VPC.Checked
            OLD_Check_for_WIF_Checked = Me.Check_for_WIF.Checked
            OLD_Check_for_WUA_Checked = Me.Check_for_WUA.Checked
            OLD_Check_for_Other_Addition_Checked = Me.Check_for_Other_Addition.Checked
            OLD_Check_for_Server_Addition_Checked = Me.Check_for_ServerAddition.Checked

            ' Set_Standard_Values unchecks Check_for_Other_Addition and Check_for_ServerAddition.
            ' If either was checked, its own handler runs its restore branch here, before this
            ' handler forces it on again below.
            Set_Standard_Values()

            ' IE8 is forced without a flag check, so this box is locked on in every foundation
            ' type.
            Check_for_IE8.Enabled = False
            Check_for_IE8.Checked = True
            ' The flag gates both locking and checking. A box whose flag is False keeps exactly
            ' what Set_Standard_Values gave it. For example, with FoundationTypeInp = W7Ex64 every
            ' flag in this group is False, so only IE8 and Other_Addition change.
            If RSAT_change_possible Then
                Check_for_RSAT.Enabled = False
                Check_for_RSAT.Checked = True
            End If
            If ADLDS_change_possible Then
                Check_for_ADLDS.Enabled = False
                Check_for_ADLDS.Checked = True
            End If
            If VPC_change_possible Then
                Check_for_VPC.Enabled = False
                Check_for_VPC.Checked = True
            End If
            If WIF_change_possible Then
                Check_for_WIF.Enabled = False
                Check_for_WIF.Checked = True
            End If
            If WUA_change_possible Then
                Check_for_WUA.Enabled = False
                Check_for_WUA.Checked = True
            End If
            ' Other_Addition_change_possible is set True unconditionally in Get_Options_Load.
            ' Checking the box here raises Other_Addition_click, which in turn forces the ten
            ' boxes of its group.
            If Other_Addition_change_possible Then
                Check_for_Other_Addition.Enabled = False
                Check_for_Other_Addition.Checked = True
            End If
            ' Checking Check_for_ServerAddition raises Server_Addition_click, which forces ADFS,
            ' MediaServer and ServerBPA where their flags allow.
            If Server_Addition_change_possible Then
                Check_for_ServerAddition.Enabled = False
                Check_for_ServerAddition.Checked = True
            End If
        Else
            ' Resetting first brings back the Enabled states from detection, since the checked
            ' branch disabled the boxes. The restore lines below only touch Checked, never
            ' Enabled.
            Set_Standard_Values()

            ' Restored without a flag check, like the forced assignment in the checked branch.
            Check_for_IE8.Checked = OLD_Check_for_IE8_Checked
            If RSAT_change_possible Then
                Check_for_RSAT.Checked = OLD_Check_for_RSAT_Checked
            End If
            If ADLDS_change_possible Then
                Check_for_ADLDS.Checked = OLD_Check_for_ADLDS_Checked
            End If
            If VPC_change_possible Then
                Check_for_VPC.Checked = OLD_Check_for_VPC_Checked
            End If
            If WIF_change_possible Then
                Check_for_WIF.Checked = OLD_Check_for_WIF_Checked
            End If
            If WUA_change_possible Then
                Check_for_WUA.Checked = OLD_Check_for_WUA_Checked
            End If
            If Other_Addition_change_possible Then
                ' Restoring True here raises Other_Addition_click's checked branch again. That
                ' takes a fresh snapshot of the ten boxes and forces them on once more.
                Check_for_Other_Addition.Checked = OLD_Check_for_Other_Addition_Checked
            End If
            If Server_Addition_change_possible Then
                Check_for_ServerAddition.Checked = OLD_Check_for_Server_Addition_Checked
            End If
        End If
    End Sub
    ''' <summary>
    ''' The master box for ten client-side additions. The save, reset, force or restore pattern
    ''' matches Do_not_ignore_any_click, but the reset comes from
    ''' Set_Standard_Values_Other_Additions.
    ''' </summary>
    Private Sub Other_Addition_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_for_Other_Addition.CheckedChanged
        If Check_for_Other_Addition.Checked Then
            ' Saved before the reset below replaces every box with its detected state.
            OLD_Check_for_SystemReadiness_Checked = Check_for_SystemReadiness.Checked
            OLD_Check_for_WinHelp_Checked = Check_for_WinHelp.Checked
            OLD_Check_for_Fmapi_Checked = Check_for_Fmapi.Checked
            OLD_Check_for_MSAgent_Checked = Check_for_MSAgent.Checked
            OLD_Check_for_NTBackup_Checked = Check_for_NTBackup.Checked
            OLD_Check_for_BrowserChoice_Checked = Check_for_BrowserChoice.Checked
            OLD_Check_for_AMDCoreParking_Checked = Check_for_AMDCoreParking.Checked
            OLD_Check_for_WindowsActivation_Checked = Check_for_WindowsActivation.Checked
            OLD_Check_for_ClientBPA_Checked = Check_for_ClientBPA.Checked
            OLD_Check_for_WinMan_Checked = Check_for_WinMan.Checked

            ' After this reset, detected components are already checked and locked. The forced
            ' assignments below only change undetected boxes.
            Set_Standard_Values_Other_Additions()

            ' SystemReadiness_change_possible and WinMan_change_possible are set True
            ' unconditionally on load, so these two boxes are forced in every configuration.
            If SystemReadiness_change_possible Then
                Check_for_SystemReadiness.Enabled = False
                Check_for_SystemReadiness.Checked = True
            End If
            If WinHelp_change_possible Then
                Check_for_WinHelp.Enabled = False
                Check_for_WinHelp.Checked = True
            End If
            If Fmapi_change_possible Then
                Check_for_Fmapi.Enabled = False
                Check_for_Fmapi.Checked = True
            End If
            If MSAgent_change_possible Then
                Check_for_MSAgent.Enabled = False
                Check_for_MSAgent.Checked = True
            End If
            If NTBackup_change_possible Then
                Check_for_NTBackup.Enabled = False
                Check_for_NTBackup.Checked = True
            End If
            If BrowserChoice_change_possible Then
                Check_for_BrowserChoice.Enabled = False
                Check_for_BrowserChoice.Checked = True
            End If
            If AMDCoreParking_change_possible Then
                Check_for_AMDCoreParking.Enabled = False
                Check_for_AMDCoreParking.Checked = True
            End If
            If WindowsActivation_change_possible Then
                Check_for_WindowsActivation.Enabled = False
                Check_for_WindowsActivation.Checked = True
            End If
            If ClientBPA_change_possible Then
                Check_for_ClientBPA.Enabled = False
                Check_for_ClientBPA.Checked = True
            End If
            If WinMan_change_possible Then
                Check_for_WinMan.Enabled = False
                Check_for_WinMan.Checked = True
            End If
        Else
            ' The reset restores Enabled from detection and platform. The restores below then put
            ' back the Checked values saved when this box was last checked.
            Set_Standard_Values_Other_Additions()

            ' A box with a False flag keeps its reset state instead of the saved one, so a value
            ' saved while the flag was True is not written back.
            If SystemReadiness_change_possible Then
                Check_for_SystemReadiness.Checked = OLD_Check_for_SystemReadiness_Checked
            End If
            If WinHelp_change_possible Then
                Check_for_WinHelp.Checked = OLD_Check_for_WinHelp_Checked
            End If
            If Fmapi_change_possible Then
                Check_for_Fmapi.Checked = OLD_Check_for_Fmapi_Checked
            End If
            If MSAgent_change_possible Then
                Check_for_MSAgent.Checked = OLD_Check_for_MSAgent_Checked
            End If
            If NTBackup_change_possible Then
                Check_for_NTBackup.Checked = OLD_Check_for_NTBackup_Checked
            End If
            If BrowserChoice_change_possible Then
                Check_for_BrowserChoice.Checked = OLD_Check_for_BrowserChoice_Checked
            End If
            If AMDCoreParking_change_possible Then
                Check_for_AMDCoreParking.Checked = OLD_Check_for_AMDCoreParking_Checked
            End If
            If WindowsActivation_change_possible Then
                Check_for_WindowsActivation.Checked = OLD_Check_for_WindowsActivation_Checked
            End If
            If ClientBPA_change_possible Then
                Check_for_ClientBPA.Checked = OLD_Check_for_ClientBPA_Checked
            End If
            If WinMan_change_possible Then
                Check_for_WinMan.Checked = OLD_Check_for_WinMan_Checked
            End If
        End If
    End Sub
    ''' <summary>
    ''' The master box for ADFS, MediaServer and ServerBPA, with the same save, reset, force or
    ''' restore pattern as the other two master handlers.
    ''' </summary>
    Private Sub Server_Addition_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_for_ServerAddition.CheckedChanged
        If Check_for_ServerAddition.Checked Then
            OLD_Check_for_ADFS_Checked = Me.Check_for_ADFS.Checked
            OLD_Check_for_MediaServer_Checked = Me.Check_for_MediaServer.Checked
            OLD_Check_for_ServerBPA_Checked = Me.Check_for_ServerBPA.Checked

            ' Set_Standard_Values_ServerAdditions reads the same *_change_possible flags used
            ' below. A box whose flag is False ends up both unchecked and disabled.
            Set_Standard_Values_ServerAdditions()

            If ADFS_change_possible Then
                Check_for_ADFS.Enabled = False
                Check_for_ADFS.Checked = True
            End If
            If MediaServer_change_possible Then
                Check_for_MediaServer.Enabled = False
                Check_for_MediaServer.Checked = True
            End If
            If ServerBPA_change_possible Then
                Check_for_ServerBPA.Enabled = False
                Check_for_ServerBPA.Checked = True
            End If
        Else
            ' Resets the three boxes, including their Enabled state, before the saved Checked
            ' values are put back.
            Set_Standard_Values_ServerAdditions()

            If ADFS_change_possible Then
                Check_for_ADFS.Checked = OLD_Check_for_ADFS_Checked
            End If
            If MediaServer_change_possible Then
                Check_for_MediaServer.Checked = OLD_Check_for_MediaServer_Checked
            End If
            If ServerBPA_change_possible Then
                Check_for_ServerBPA.Checked = OLD_Check_for_ServerBPA_Checked
            End If
        End If
    End Sub
    ''' <summary>
    ''' ADFS, MediaServer and ServerBPA follow one pattern. Detected means checked and locked with
    ''' "found". Otherwise the label reads "not found" in red, the box is unchecked, and it is
    ''' enabled only when its *_change_possible flag is True. On the first pass in Get_Options_Load
    ''' the flags are still False, so every undetected box is disabled until the final pass.
    ''' </summary>
    Private Sub Set_Standard_Values_ServerAdditions()
        If ADFS_is_installed Then
            Check_for_ADFS.Checked = True
            Check_for_ADFS.Enabled = False
            ADFS_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_ADFS, "ADFS 2.0 found!" & vbCrLf & "You cannot uncheck this box!")
        Else
            ' Only the not-found branch sets ForeColor; the found branch leaves the label's
            ' current color as it is.
            ADFS_TEXT.ForeColor = Color.Red
            Check_for_ADFS.Checked = False
            ADFS_TEXT.Text = "not found"
            ' The ADFS flag is False for WSS2008, WHS2011 and the W7 types, so on those the box is
            ' locked off with the "Doesn't apply" tooltip.
            If ADFS_change_possible = False Then
                Check_for_ADFS.Enabled = False
                ToolTip1.SetToolTip(Check_for_ADFS, "Doesn't apply!" & vbCrLf & "Foundation does not support ADFS 2.0. You cannot check this box!")
            Else
                Check_for_ADFS.Enabled = True
                ToolTip1.SetToolTip(Check_for_ADFS, "ADFS 2.0 not found!" & vbCrLf _
                & "If this box is unchecked, ADFS 2.0 updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing ADFS 2.0 updates!")

            End If
        End If
        ' Copied after the branch so the label shows whichever tooltip the branch chose, letting
        ' hover on either control give the same text.
        ToolTip1.SetToolTip(ADFS_TEXT, ToolTip1.GetToolTip(Check_for_ADFS))
        ADFS_TEXT.Visible = True

        ' In Get_Options_Load MediaServer_change_possible is True only in the W2008R2 case. On
        ' every other listed type an undetected Media Server box is locked off.
        If MediaServer_is_installed Then
            Check_for_MediaServer.Checked = True
            Check_for_MediaServer.Enabled = False
            MediaServer_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_MediaServer, "Media Server found!" & vbCrLf & "You cannot uncheck this box!")
        Else
            MediaServer_TEXT.ForeColor = Color.Red
            Check_for_MediaServer.Checked = False
            MediaServer_TEXT.Text = "not found"
            If MediaServer_change_possible = False Then
                Check_for_MediaServer.Enabled = False
                ToolTip1.SetToolTip(Check_for_MediaServer, "Doesn't apply!" & vbCrLf & "Foundation does not support Media Server. You cannot check this box!")
            Else
                Check_for_MediaServer.Enabled = True
                ToolTip1.SetToolTip(Check_for_MediaServer, "Media Server not found!" & vbCrLf _
                & "If this box is unchecked, Media Server updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing Media Server updates!")

            End If
        End If
        ToolTip1.SetToolTip(MediaServer_TEXT, ToolTip1.GetToolTip(Check_for_MediaServer))
        MediaServer_TEXT.Visible = True

        ' For ServerBPA the found tooltip carries the optional ServerBPA_Txt detail instead of the
        ' "cannot uncheck" text.
        If ServerBPA_is_installed Then
            Check_for_ServerBPA.Checked = True
            Check_for_ServerBPA.Enabled = False
            ServerBPA_TEXT.Text = "found"
            ' ServerBPA_Txt is appended after a blank line only when non-empty. An empty value
            ' leaves just "ServerBPA found! " with its trailing space.
            Dim ToolTipp As String = "ServerBPA found! "
            If Not ServerBPA_Txt = "" Then
                ToolTipp &= (vbCrLf & vbCrLf & ServerBPA_Txt)
            End If
            ToolTip1.SetToolTip(Check_for_ServerBPA, ToolTipp)
        Else
            ServerBPA_TEXT.ForeColor = Color.Red
            Check_for_ServerBPA.Checked = False
            ServerBPA_TEXT.Text = "not found"
            ' ServerBPA_change_possible is True for all the server cases of the Select Case and
            ' False for the W7 types.
            If ServerBPA_change_possible = False Then
                Check_for_ServerBPA.Enabled = False
                ToolTip1.SetToolTip(Check_for_ServerBPA, "Doesn't apply!" & vbCrLf & "Foundation does not support ServerBPA. You cannot check this box!")
            Else
                Check_for_ServerBPA.Enabled = True
                ToolTip1.SetToolTip(Check_for_ServerBPA, "ServerBPA not found!" & vbCrLf _
                & "If this box is unchecked, ServerBPA updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing ServerBPA updates!")

            End If
        End If
        ToolTip1.SetToolTip(ServerBPA_TEXT, ToolTip1.GetToolTip(Check_for_ServerBPA))
        ServerBPA_TEXT.Visible = True

    End Sub
    ''' <summary>
    ''' Unlike the server routine, this one decides Enabled directly from Foundation_is_Embedded,
    ''' FoundationTypeInp and Foundation_is_Server, not from the *_change_possible flags. Load
    ''' computes most flags from the same tests. AMDCoreParking differs: here it is enabled on any
    ''' non-server, non-embedded foundation, while its flag is True only for W7x64 or W7x86.
    ''' </summary>
    Private Sub Set_Standard_Values_Other_Additions()
        ' SystemReadiness has no platform test, so when not detected it is always left enabled.
        If SystemReadiness_is_installed Then
            Check_for_SystemReadiness.Checked = True
            Check_for_SystemReadiness.Enabled = False
            SystemReadiness_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_SystemReadiness, "SystemReadiness found!" & vbCrLf & "You can not uncheck this box!")
        Else
            SystemReadiness_TEXT.ForeColor = Color.Red
            Check_for_SystemReadiness.Checked = False
            Check_for_SystemReadiness.Enabled = True
            SystemReadiness_TEXT.Text = "not found"
            ToolTip1.SetToolTip(Check_for_SystemReadiness, "SystemReadiness not found!" & vbCrLf _
            & "If this box is unchecked, SystemReadiness updates will be treated as removable!" & vbCrLf _
            & "If you check this box, BRITENIX will search for missing SystemReadiness updates!")

        End If
        ToolTip1.SetToolTip(SystemReadiness_TEXT, ToolTip1.GetToolTip(Check_for_SystemReadiness))
        SystemReadiness_TEXT.Visible = True

        ' WinHelp is blocked only on embedded foundations, the same test that clears
        ' WinHelp_change_possible on load.
        If WinHelp_is_installed Then
            Check_for_WinHelp.Checked = True
            Check_for_WinHelp.Enabled = False
            WinHelp_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_WinHelp, "WinHelp found!" & vbCrLf & "You can not uncheck this box!")
        Else
            WinHelp_TEXT.ForeColor = Color.Red
            Check_for_WinHelp.Checked = False
            WinHelp_TEXT.Text = "not found"
            If Foundation_is_Embedded = True Then
                Check_for_WinHelp.Enabled = False
                ToolTip1.SetToolTip(Check_for_WinHelp, "Doesn't apply!" & vbCrLf & "Foundation is embedded. You cannot check this box!")
            Else
                Check_for_WinHelp.Enabled = True
                ToolTip1.SetToolTip(Check_for_WinHelp, "WinHelp not found!" & vbCrLf _
                 & "If this box is unchecked, WinHelp updates will be treated as removable!" & vbCrLf _
                 & "If you check this box, BRITENIX will search for missing WinHelp updates!")

            End If
        End If
        ToolTip1.SetToolTip(WinHelp_TEXT, ToolTip1.GetToolTip(Check_for_WinHelp))
        WinHelp_TEXT.Visible = True

        ' Fmapi sets its "not found" text inside each inner branch rather than once, but both
        ' branches end with the same label text.
        If Fmapi_is_installed Then
            Check_for_Fmapi.Checked = True
            Check_for_Fmapi.Enabled = False
            Fmapi_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_Fmapi, "Fmapi found!" & vbCrLf & "You can not uncheck this box!")
        Else
            Fmapi_TEXT.ForeColor = Color.Red
            Check_for_Fmapi.Checked = False
            ' Either a W2008R2CORE type or an embedded foundation locks the box off. This matches
            ' the test that clears Fmapi_change_possible in Get_Options_Load.
            If FoundationTypeInp = W2008R2CORE Or Foundation_is_Embedded = True Then   ' if FoundationTypeInp is unspecified or Server Core or embedded - disable possibility to check missing Fmapi updates
                Check_for_Fmapi.Enabled = False
                Fmapi_TEXT.Text = "not found"
                Dim ToolTipp_2 As String
                ' When both conditions hold the tooltip names "embedded", because that test is
                ' checked first. For example, an embedded W2008R2CORE foundation reads "Foundation
                ' is embedded".
                If Foundation_is_Embedded = True Then ToolTipp_2 = "embedded" Else ToolTipp_2 = "Server Core"
                ToolTip1.SetToolTip(Check_for_Fmapi, "Doesn't apply!" & vbCrLf & "Foundation is " & ToolTipp_2 & ". You cannot check this box!")
            Else
                Check_for_Fmapi.Enabled = True
                Fmapi_TEXT.Text = "not found"
                ToolTip1.SetToolTip(Check_for_Fmapi, "Fmapi not found!" & vbCrLf _
                    & "If this box is unchecked, Fmapi updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing Fmapi updates!")

            End If
        End If
        ToolTip1.SetToolTip(Fmapi_TEXT, ToolTip1.GetToolTip(Check_for_Fmapi))
        Fmapi_TEXT.Visible = True

        ' MSAgent uses the embedded-only test, like WinHelp, NTBackup and BrowserChoice.
        If MSAgent_is_installed Then
            Check_for_MSAgent.Checked = True
            Check_for_MSAgent.Enabled = False
            MSAgent_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_MSAgent, "MSAgent found!" & vbCrLf & "You can not uncheck this box!")
        Else
            MSAgent_TEXT.ForeColor = Color.Red
            Check_for_MSAgent.Checked = False
            MSAgent_TEXT.Text = "not found"
            If Foundation_is_Embedded = True Then
                Check_for_MSAgent.Enabled = False
                ToolTip1.SetToolTip(Check_for_MSAgent, "Doesn't apply!" & vbCrLf & "Foundation is embedded. You cannot check this box!")
            Else
                Check_for_MSAgent.Enabled = True
                ToolTip1.SetToolTip(Check_for_MSAgent, "MSAgent not found!" & vbCrLf _
                    & "If this box is unchecked, MSAgent updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing MSAgent updates!")

            End If
        End If
        ToolTip1.SetToolTip(MSAgent_TEXT, ToolTip1.GetToolTip(Check_for_MSAgent))
        MSAgent_TEXT.Visible = True

        ' NTBackup is locked off only when not detected on an embedded foundation. Detection alone
        ' locks it on.
        If NTBackup_is_installed Then
            Check_for_NTBackup.Checked = True
            Check_for_NTBackup.Enabled = False
            NTBackup_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_NTBackup, "NTBackup found!" & vbCrLf & "You can not uncheck this box!")
        Else
            NTBackup_TEXT.ForeColor = Color.Red
            Check_for_NTBackup.Checked = False
            NTBackup_TEXT.Text = "not found"
            If Foundation_is_Embedded = True Then
                Check_for_NTBackup.Enabled = False
                ToolTip1.SetToolTip(Check_for_NTBackup, "Doesn't apply!" & vbCrLf & "Foundation is embedded. You cannot check this box!")
            Else
                Check_for_NTBackup.Enabled = True
                ToolTip1.SetToolTip(Check_for_NTBackup, "NTBackup not found!" & vbCrLf _
                    & "If this box is unchecked, NTBackupupdates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing NTBackup updates!")

            End If
        End If
        ToolTip1.SetToolTip(NTBackup_TEXT, ToolTip1.GetToolTip(Check_for_NTBackup))
        NTBackup_TEXT.Visible = True

        ' BrowserChoice follows the embedded-only rule; its flag is cleared on load by the same
        ' test.
        If BrowserChoice_is_installed Then
            Check_for_BrowserChoice.Checked = True
            Check_for_BrowserChoice.Enabled = False
            BrowserChoice_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_BrowserChoice, "BrowserChoice found!" & vbCrLf & "You can not uncheck this box!")
        Else
            BrowserChoice_TEXT.ForeColor = Color.Red
            Check_for_BrowserChoice.Checked = False
            BrowserChoice_TEXT.Text = "not found"
            If Foundation_is_Embedded = True Then
                Check_for_BrowserChoice.Enabled = False
                ToolTip1.SetToolTip(Check_for_BrowserChoice, "Doesn't apply!" & vbCrLf & "Foundation is embedded. You cannot check this box!")
            Else
                Check_for_BrowserChoice.Enabled = True
                ToolTip1.SetToolTip(Check_for_BrowserChoice, "BrowserChoice not found!" & vbCrLf _
                    & "If this box is unchecked, BrowserChoice updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing BrowserChoice updates!")

            End If
        End If
        ToolTip1.SetToolTip(BrowserChoice_TEXT, ToolTip1.GetToolTip(Check_for_BrowserChoice))
        BrowserChoice_TEXT.Visible = True

        ' WindowsActivation shares Fmapi's rule, with the tests written in the other order.
        If WindowsActivation_is_installed Then
            Check_for_WindowsActivation.Checked = True
            Check_for_WindowsActivation.Enabled = False
            WindowsActivation_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_WindowsActivation, "WindowsActivation found!" & vbCrLf & "You can not uncheck this box!")
        Else
            WindowsActivation_TEXT.ForeColor = Color.Red
            Check_for_WindowsActivation.Checked = False
            WindowsActivation_TEXT.Text = "not found"
            If Foundation_is_Embedded = True Or FoundationTypeInp = W2008R2CORE Then ' if embedded or server core - disable possibility to check missing WindowsActivation updates
                Check_for_WindowsActivation.Enabled = False
                Dim ToolTipp_2 As String
                ' As with Fmapi, "embedded" wins when both conditions are true.
                If Foundation_is_Embedded = True Then ToolTipp_2 = "embedded" Else ToolTipp_2 = "Server Core"
                ToolTip1.SetToolTip(Check_for_WindowsActivation, "Doesn't apply!" & vbCrLf & "Foundation is " & ToolTipp_2 & ". You cannot check this box!")
            Else
                Check_for_WindowsActivation.Enabled = True
                ToolTip1.SetToolTip(Check_for_WindowsActivation, "WindowsActivationnot found!" & vbCrLf _
                    & "If this box is unchecked, WindowsActivation updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing WindowsActivation updates!")

            End If
        End If
        ToolTip1.SetToolTip(WindowsActivation_TEXT, ToolTip1.GetToolTip(Check_for_WindowsActivation))
        WindowsActivation_TEXT.Visible = True

        ' ClientBPA is the only box in this group tied to a single foundation type.
        If ClientBPA_is_installed Then
            Check_for_ClientBPA.Checked = True
            Check_for_ClientBPA.Enabled = False
            ClientBPA_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_ClientBPA, "ClientBPA found!" & vbCrLf & "You can not uncheck this box!")
        Else
            ClientBPA_TEXT.ForeColor = Color.Red
            Check_for_ClientBPA.Checked = False
            ClientBPA_TEXT.Text = "not found"
            ' Only W7x64 enables an undetected ClientBPA box; every other FoundationTypeInp takes
            ' the locked branch. This matches ClientBPA_change_possible, which Load sets True only
            ' for W7x64.
            If FoundationTypeInp = W7x64 Then
                Check_for_ClientBPA.Enabled = True
                ToolTip1.SetToolTip(Check_for_ClientBPA, "ClientBPA not found!" & vbCrLf _
                    & "If this box is unchecked, ClientBPA updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing ClientBPA updates!")

            Else
                Check_for_ClientBPA.Enabled = False
                ToolTip1.SetToolTip(Check_for_ClientBPA, "Doesn't apply!" & vbCrLf & "Foundation is server. You cannot check this box!")
            End If
        End If
        ToolTip1.SetToolTip(ClientBPA_TEXT, ToolTip1.GetToolTip(Check_for_ClientBPA))
        ClientBPA_TEXT.Visible = True

        ' WinMan has no platform test, and WinMan_change_possible is always True, so an undetected
        ' box is always enabled and can always be forced.
        If WinMan_is_installed Then
            Check_for_WinMan.Checked = True
            Check_for_WinMan.Enabled = False
            WinMan_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_WinMan, "Management Framework preview found!" & vbCrLf & "You can not uncheck this box!")
        Else
            WinMan_TEXT.ForeColor = Color.Red
            Check_for_WinMan.Checked = False
            Check_for_WinMan.Enabled = True
            WinMan_TEXT.Text = "not found"
            ToolTip1.SetToolTip(Check_for_WinMan, "Management Framework preview not found!" & vbCrLf _
                & "If this box is unchecked, Management Framework updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing Management Framework updates!")

        End If
        ToolTip1.SetToolTip(WinMan_TEXT, ToolTip1.GetToolTip(Check_for_WinMan))
        WinMan_TEXT.Visible = True

        ' AMDCoreParking is handled last, after WinMan, although it is saved third in
        ' Other_Addition_click; the order of the blocks has no effect on the result.
        If AMDCoreParking_is_installed Then
            Check_for_AMDCoreParking.Checked = True
            Check_for_AMDCoreParking.Enabled = False
            AMDCoreParking_TEXT.Text = "found"
            ToolTip1.SetToolTip(Check_for_AMDCoreParking, "disable AMDCoreParking found!" & vbCrLf & "You can not uncheck this box!")
        Else
            AMDCoreParking_TEXT.ForeColor = Color.Red
            Check_for_AMDCoreParking.Checked = False
            AMDCoreParking_TEXT.Text = "not found"
            ' Blocked on server or embedded foundations. Load's AMDCoreParking_change_possible
            ' uses a different test: True only for W7x64 or W7x86.
            If Foundation_is_Embedded = True Or Foundation_is_Server = True Then
                Check_for_AMDCoreParking.Enabled = False
                ToolTip1.SetToolTip(Check_for_AMDCoreParking, "Doesn't apply!" & vbCrLf & "Foundation is server or embedded. You cannot check this box!")
            Else
                Check_for_AMDCoreParking.Enabled = True
                ToolTip1.SetToolTip(Check_for_AMDCoreParking, "disable AMDCoreParking not found!" & vbCrLf _
                & "If this box is unchecked, disable AMDCoreParking updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing disable AMDCoreParking updates!")

            End If
        End If
        ToolTip1.SetToolTip(AMDCoreParking_TEXT, ToolTip1.GetToolTip(Check_for_AMDCoreParking))
        AMDCoreParking_TEXT.Visible = True
    End Sub
    ''' <summary>
    ''' Resets the first group and the two addition master boxes from detection and foundation type.
    ''' It does not read any *_change_possible flag, so it gives the same result before and after
    ''' Load sets them.
    ''' </summary>
    Private Sub Set_Standard_Values()

        ' The IE8 box is inverted compared to the others. When IE9_is_installed is True it is
        ' unchecked and free; otherwise it is checked and locked.
        If IE9_is_installed Then
            ToolTip1.SetToolTip(Check_for_IE8, "IE9 found!" & vbCrLf _
                & "If this box is unchecked, IE8 updates will be treated as removable!" & vbCrLf _
                & "If you check this box, BRITENIX will search for missing IE8 updates!")

            Check_for_IE8.Checked = False
            Check_for_IE8.Enabled = True
            IE8_TEXT.Text = "IE9 found"
            IE8_TEXT.ForeColor = Color.Red
        Else
            ToolTip1.SetToolTip(Check_for_IE8, "IE9 not found. You cannot uncheck this.")
            Check_for_IE8.Checked = True
            Check_for_IE8.Enabled = False
            IE8_TEXT.Text = "IE9 not found"

        End If
        ToolTip1.SetToolTip(IE8_TEXT, ToolTip1.GetToolTip(Check_for_IE8))
        IE8_TEXT.Visible = True

        ' A server foundation is treated like detection: the box is checked and locked even when
        ' RSAT_is_installed is False.
        If RSAT_is_installed Or Foundation_is_Server Then
            Check_for_RSAT.Checked = True
            Check_for_RSAT.Enabled = False
            ' The server text takes precedence. The tooltip is built from the label text, so a
            ' server foundation gives "Foundation is Server. You cannot uncheck this box!".
            If Foundation_is_Server Then
                RSAT_TEXT.Text = "Foundation is Server"
            Else
                RSAT_TEXT.Text = "RSAT found"
            End If
            ToolTip1.SetToolTip(Check_for_RSAT, RSAT_TEXT.Text & ". You cannot uncheck this box!")
        Else
            RSAT_TEXT.ForeColor = Color.Red
            RSAT_TEXT.Text = "RSAT not found"
            ' Embedded foundations lock an undetected RSAT box off; all others leave it unchecked
            ' but enabled.
            If Foundation_is_Embedded = True Then
                ToolTip1.SetToolTip(Check_for_RSAT, "RSAT cannot be installed on Windows Embedded!" & vbCrLf & "You cannot check this box!")
                Check_for_RSAT.Checked = False
                Check_for_RSAT.Enabled = False
            Else
                ToolTip1.SetToolTip(Check_for_RSAT, "RSAT not found!" & vbCrLf _
                    & "If this box is unchecked, RSAT updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing RSAT updates!")

                Check_for_RSAT.Checked = False
                Check_for_RSAT.Enabled = True
            End If
        End If
        ToolTip1.SetToolTip(RSAT_TEXT, ToolTip1.GetToolTip(Check_for_RSAT))
        RSAT_TEXT.Visible = True

        ' ADLDS copies the RSAT rules exactly: server or detected means checked and locked, with
        ' server text winning.
        If ADLDS_is_installed Or Foundation_is_Server Then
            Check_for_ADLDS.Checked = True
            Check_for_ADLDS.Enabled = False
            If Foundation_is_Server Then
                ADLDS_TEXT.Text = "Foundation is Server"
            Else
                ADLDS_TEXT.Text = "AD LDS found"
            End If
            ToolTip1.SetToolTip(Check_for_ADLDS, ADLDS_TEXT.Text & ". You cannot uncheck this box!")
        Else
            ADLDS_TEXT.ForeColor = Color.Red
            ADLDS_TEXT.Text = "AD LDS not found"
            If Foundation_is_Embedded = True Then
                ToolTip1.SetToolTip(Check_for_ADLDS, "AD LDS cannot be installed on Windows Embedded!" & vbCrLf & "You cannot check this box!")
                Check_for_ADLDS.Checked = False
                Check_for_ADLDS.Enabled = False
            Else
                ToolTip1.SetToolTip(Check_for_ADLDS, "AD LDS not found!" & vbCrLf _
                    & "If this box is unchecked, AD LDS updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing AD LDS updates!")

                Check_for_ADLDS.Checked = False
                Check_for_ADLDS.Enabled = True
            End If
        End If
        ToolTip1.SetToolTip(ADLDS_TEXT, ToolTip1.GetToolTip(Check_for_ADLDS))
        ADLDS_TEXT.Visible = True

        ' VPC differs from RSAT and ADLDS. A server foundation locks the box unchecked, and only
        ' real detection locks it checked. For example, a server with VPC_is_installed True still
        ' shows "Foundation is Server" and an unchecked box.
        If VPC_is_installed Or Foundation_is_Server Then
            Check_for_VPC.Enabled = False
            If Foundation_is_Server Then
                VPC_TEXT.Text = "Foundation is Server"
                Check_for_VPC.Checked = False
                ToolTip1.SetToolTip(Check_for_VPC, VPC_TEXT.Text & ". You cannot check this box!")
            Else
                Check_for_VPC.Checked = True
                VPC_TEXT.Text = "VPC found"
                ToolTip1.SetToolTip(Check_for_VPC, VPC_TEXT.Text & ". You cannot uncheck this box!")
            End If
        Else
            VPC_TEXT.ForeColor = Color.Red
            VPC_TEXT.Text = "VPC not found"
            If Foundation_is_Embedded = True Then

                ToolTip1.SetToolTip(Check_for_VPC, "VPC cannot be installed on Windows Embedded!" & vbCrLf & "You cannot check this box!")
                Check_for_VPC.Checked = False
                Check_for_VPC.Enabled = False
            Else
                ToolTip1.SetToolTip(Check_for_VPC, "VPC not found!" & vbCrLf _
                    & "If this box is unchecked, VPC updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing VPC updates!")

                Check_for_VPC.Checked = False
                Check_for_VPC.Enabled = True
            End If
        End If
        ToolTip1.SetToolTip(VPC_TEXT, ToolTip1.GetToolTip(Check_for_VPC))
        VPC_TEXT.Visible = True

        ' WIF, unlike RSAT, ignores Foundation_is_Server; only detection locks it on.
        If WIF_is_installed Then
            Check_for_WIF.Enabled = False
            Check_for_WIF.Checked = True
            WIF_TEXT.Text = "WIF found"
            ToolTip1.SetToolTip(Check_for_WIF, WIF_TEXT.Text & ". You cannot uncheck this box!")
        Else
            WIF_TEXT.ForeColor = Color.Red
            WIF_TEXT.Text = "WIF not found"
            ' An embedded foundation or the W2008R2CORE type locks an undetected WIF box off. The
            ' Select Case in Load also sets WIF_change_possible False for W2008R2CORE and the W7E
            ' types.
            If Foundation_is_Embedded = True Or FoundationTypeInp = W2008R2CORE Then
                ToolTip1.SetToolTip(Check_for_WIF, "WIF cannot be installed on Windows Embedded or Server Core!" & vbCrLf & "You cannot check this box!")
                Check_for_WIF.Checked = False
                Check_for_WIF.Enabled = False
            Else
                ToolTip1.SetToolTip(Check_for_WIF, "WIF not found!" & vbCrLf _
                    & "If this box is unchecked, WIF updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing WIF updates!")

                Check_for_WIF.Checked = False
                Check_for_WIF.Enabled = True
            End If
        End If
        ToolTip1.SetToolTip(WIF_TEXT, ToolTip1.GetToolTip(Check_for_WIF))
        WIF_TEXT.Visible = True

        ' WUA uses the same rules as WIF.
        If WUA_is_installed Then
            Check_for_WUA.Enabled = False
            Check_for_WUA.Checked = True
            WUA_TEXT.Text = "WUA found"
            ToolTip1.SetToolTip(Check_for_WUA, WUA_TEXT.Text & ". You cannot uncheck this box!")
        Else
            WUA_TEXT.ForeColor = Color.Red
            WUA_TEXT.Text = "WUA not found"
            If Foundation_is_Embedded = True Or FoundationTypeInp = W2008R2CORE Then
                ToolTip1.SetToolTip(Check_for_WUA, "WUA cannot be installed on Windows Embedded or Server Core!" & vbCrLf & "You cannot check this box!")
                Check_for_WUA.Checked = False
                Check_for_WUA.Enabled = False
            Else
                ToolTip1.SetToolTip(Check_for_WUA, "WUA not found!" & vbCrLf _
                    & "If this box is unchecked, WUA updates will be treated as removable!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for missing WUA updates!")
                Check_for_WUA.Checked = False
                Check_for_WUA.Enabled = True
            End If
        End If
        ToolTip1.SetToolTip(WUA_TEXT, ToolTip1.GetToolTip(Check_for_WUA))
        WUA_TEXT.Visible = True

        ' The master box is always left enabled and unchecked. If it was checked, this assignment
        ' raises Other_Addition_click, whose restore branch puts back that group's saved states.
        Check_for_Other_Addition.Enabled = True
        Check_for_Other_Addition.Checked = False

        ' Detection only changes the label and tooltip here; the box state was already set above.
        If Other_Addition_is_installed Then
            Other_Addition_TEXT.Text = "Other Additions found"
            ' Other_Addition_Txt is appended after a blank line only when non-empty, the same way
            ' ServerBPA_Txt is used.
            Dim ToolTipp_3 As String = Other_Addition_TEXT.Text & "! "
            If Not Other_Addition_Txt = "" Then
                ToolTipp_3 &= (vbCrLf & vbCrLf & Other_Addition_Txt)
            End If
            ToolTip1.SetToolTip(Check_for_Other_Addition, ToolTipp_3)
        Else
            Other_Addition_TEXT.ForeColor = Color.Red
            Other_Addition_TEXT.Text = "No Other Additions found"
            ToolTip1.SetToolTip(Check_for_Other_Addition, "No Other Additions found!" & vbCrLf _
                & "If you check this box, BRITENIX will search for ALL missing Other Additions updates!")
        End If
        ToolTip1.SetToolTip(Other_Addition_TEXT, ToolTip1.GetToolTip(Check_for_Other_Addition))
        Other_Addition_TEXT.Visible = True

        ' Even when detected, the box is left unchecked and enabled. Like
        ' Check_for_Other_Addition, unchecking it raises Server_Addition_click's restore branch if
        ' it was checked.
        If ServerAddition_is_installed Then
            Check_for_ServerAddition.Checked = False
            Check_for_ServerAddition.Enabled = True
            ServerAddition_TEXT.Text = "ServerAdditions found"
            ToolTip1.SetToolTip(Check_for_ServerAddition, "ServerAdditions found. You can not uncheck this box!")
        Else
            ServerAddition_TEXT.ForeColor = Color.Red
            ServerAddition_TEXT.Text = "ServerAdditions not found"
            ' A client foundation replaces the "not found" text just set above and locks the box
            ' unchecked.
            If Foundation_is_Client Then
                ServerAddition_TEXT.Text = "Foundation is Client"
                ToolTip1.SetToolTip(Check_for_ServerAddition, "Foundation is Client!" & vbCrLf & "You can not uncheck this box!")
                Check_for_ServerAddition.Enabled = False
                Check_for_ServerAddition.Checked = False
            Else
                ToolTip1.SetToolTip(Check_for_ServerAddition, "ServerAdditions not found!" & vbCrLf _
                    & "If you check this box, BRITENIX will search for ALL missing ServerAdditions updates!")

                Check_for_ServerAddition.Checked = False
                Check_for_ServerAddition.Enabled = True
            End If
        End If
        ' The label mirrors the master box tooltip, as for every other label in this routine.
        ToolTip1.SetToolTip(ServerAddition_TEXT, ToolTip1.GetToolTip(Check_for_ServerAddition))
        ServerAddition_TEXT.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the *_change_possible flags from the foundation values, then runs the three reset
    ''' routines so the boxes reflect both detection and the flags, and clears the result flags.
    ''' </summary>
    Private Sub Get_Options_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This only shows or hides spsuperseded_NOT_RUN. Blinking starts only in spsuperseded_NOT_RUN_TextChanged,
        ' when the label's Text changes.
        UpdateListVersion.Text = Melnetia_Update_List_version
        spsuperseded_NOT_RUN.Visible = RTM_FILES_FOUND

        ' This early pass runs while every *_change_possible flag still holds its initial False
        ' value. Its results are overwritten by the final pass at the end of this method.
        If Do_not_ignore_any.Enabled Then
            Set_Standard_Values()
            Set_Standard_Values_Other_Additions()
            Set_Standard_Values_ServerAdditions()
        End If

        ' These three flags are True for every foundation type, so their boxes can always be
        ' forced.
        Other_Addition_change_possible = True
        WinMan_change_possible = True

        SystemReadiness_change_possible = True

        ' Type 2 and embedded systems block forcing these two, as Set_Standard_Values_Other_Additions
        ' locks them there.
        If FoundationTypeInp = W2008R2CORE Or Foundation_is_Embedded = True Then
            Fmapi_change_possible = False  ' if FoundationTypeInp is unspecified - disable possibility to check missing Fmapi updates
            WindowsActivation_change_possible = False ' if FoundationTypeInp is unspecified - disable possibility to check missing WindowsActivation updates
        Else
            Fmapi_change_possible = True
            WindowsActivation_change_possible = True
        End If

        If Foundation_is_Embedded = True Then
            WinHelp_change_possible = False
            MSAgent_change_possible = False
            NTBackup_change_possible = False
            BrowserChoice_change_possible = False
        Else
            WinHelp_change_possible = True
            MSAgent_change_possible = True
            NTBackup_change_possible = True
            BrowserChoice_change_possible = True
        End If

        ' ClientBPA_change_possible is True only for W7x64, matching the Enabled test in
        ' Set_Standard_Values_Other_Additions.
        If FoundationTypeInp = W7x64 Then ClientBPA_change_possible = True Else ClientBPA_change_possible = False 'ClientBPA
        ' AMDCoreParking_change_possible is True for the two W7 client types only.
        If FoundationTypeInp = W7x64 Or FoundationTypeInp = W7x86 Then AMDCoreParking_change_possible = True Else AMDCoreParking_change_possible = False 'AMDCoreParking

        ' Assigns the first-group and server flags per foundation type. A FoundationTypeInp
        ' matching no case leaves these nine flags at their current values, which on a fresh form
        ' are the initial False.
        Select Case FoundationTypeInp
            Case W2008R2CORE  ' introduced since 0.5.3.2 (12.07.11)
                Server_Addition_change_possible = True
                ADFS_change_possible = True
                MediaServer_change_possible = False
                ServerBPA_change_possible = True

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False

                WIF_change_possible = False
                WUA_change_possible = False

            ' W2008R2 is the only case with MediaServer_change_possible True. Otherwise it matches
            ' W2008R2CORE except that WIF and WUA may be forced.
            Case W2008R2

                Server_Addition_change_possible = True
                ADFS_change_possible = True
                MediaServer_change_possible = True
                ServerBPA_change_possible = True

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False

                WIF_change_possible = True
                WUA_change_possible = True

            ' WMS2011 and SBS2011 set the same values: ADFS and ServerBPA may be forced,
            ' MediaServer may not, and WIF and WUA may.
            Case WMS2011
                Server_Addition_change_possible = True
                ADFS_change_possible = True
                MediaServer_change_possible = False
                ServerBPA_change_possible = True

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False

                WIF_change_possible = True
                WUA_change_possible = True

            Case SBS2011
                Server_Addition_change_possible = True
                ADFS_change_possible = True
                MediaServer_change_possible = False
                ServerBPA_change_possible = True

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False

                WIF_change_possible = True
                WUA_change_possible = True

            ' These two types allow Server_Addition and ServerBPA but not ADFS.
            Case WSS2008, WHS2011
                Server_Addition_change_possible = True
                ADFS_change_possible = False
                MediaServer_change_possible = False
                ServerBPA_change_possible = True

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False

                WIF_change_possible = True
                WUA_change_possible = True

            ' Client types: all four server flags are False and the whole first group may be
            ' forced.
            Case W7x64, W7x86
                Server_Addition_change_possible = False
                ADFS_change_possible = False
                MediaServer_change_possible = False
                ServerBPA_change_possible = False

                RSAT_change_possible = True
                ADLDS_change_possible = True
                VPC_change_possible = True

                WIF_change_possible = True
                WUA_change_possible = True

            ' Every flag in the Select is False for these four types, so Do_not_ignore_any can
            ' only force IE8 and Check_for_Other_Addition.
            Case W7Ex64, W7Ex86, W7Ex64I, W7Ex86I
                Server_Addition_change_possible = False
                ADFS_change_possible = False
                MediaServer_change_possible = False
                ServerBPA_change_possible = False

                RSAT_change_possible = False
                ADLDS_change_possible = False
                VPC_change_possible = False
                WIF_change_possible = False
                WUA_change_possible = False
        End Select

        ' This pass must follow the Select Case, because Set_Standard_Values_ServerAdditions reads
        ' the server flags to decide Enabled.
        Set_Standard_Values()
        Set_Standard_Values_Other_Additions()
        Set_Standard_Values_ServerAdditions()
        ' Both result flags are cleared so neither button's flag stays set from an earlier showing
        ' until the user clicks.
        JaClicked = False
        NeinClicked = False
    End Sub

    ''' <summary>
    ''' Shows an open-file dialog for a single .txt file. It has no Handles clause, so no control
    ''' event in this class calls it.
    ''' </summary>
    Private Sub Browse_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 'inputdatei browsen
        Dim openFD As New OpenFileDialog
        ' The filter string is "description|pattern", so the dialog lists only files ending in
        ' .txt.
        openFD.Filter = "packages files|*.txt"
        openFD.Title = "select package file"
        openFD.Multiselect = False

        If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not openFD.FileName = "" Then
            End If
        End If

    End Sub
    ''' <summary>
    ''' Any non-empty text starts the blink and shows both labels, and the first toggle comes after
    ''' 1000 ms. Empty text stops the timer and hides both labels.
    ''' </summary>
    Private Sub Num_of_Bad_Found_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Num_of_Bad_Found.TextChanged
        'bad-anzeige auslösen
        If Not Num_of_Bad_Found.Text = "" Then
            Timer1.Interval = 1000
            Timer1.Start()
            ' Label14 is shown and hidden with the count but is never toggled by Timer1, so it
            ' stays steady while the count blinks.
            Label14.Visible = True
            Num_of_Bad_Found.Visible = True
        Else
            Timer1.Stop()
            Label14.Visible = False
            Num_of_Bad_Found.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Toggles the count label with uneven timing. When the label is visible at a tick, the
    ''' interval becomes 100 and the label is hidden; at the next tick it is hidden, so the interval
    ''' becomes 1000 and it is shown. The result is 1000 ms on and 100 ms off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not Num_of_Bad_Found.Text = "" Then
            If Num_of_Bad_Found.Visible = True Then
                Timer1.Interval = 100
            Else
                Timer1.Interval = 1000
            End If
            If Not Num_of_Bad_Found.Text = "" Then
                ' sichtbar(vis):=unsichtbar  ; unsichtbar(invis):=sichtbar
                Num_of_Bad_Found.Visible = Not Num_of_Bad_Found.Visible
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the only place Timer2 is started. When RTM_FILES_FOUND is False, the label is hidden
    ''' and the timer is stopped.
    ''' </summary>
    Private Sub spsuperseded_NOT_RUN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spsuperseded_NOT_RUN.TextChanged
        If RTM_FILES_FOUND Then
            Timer2.Start()
            Timer2.Interval = 1000
            spsuperseded_NOT_RUN.Visible = True
        Else
            spsuperseded_NOT_RUN.Visible = False
            Timer2.Stop()
        End If

    End Sub
    ''' <summary>
    ''' Same uneven blink as Timer1_Tick: 1000 ms shown, 100 ms hidden. When RTM_FILES_FOUND is
    ''' False the tick changes nothing, but the timer keeps running until
    ''' spsuperseded_NOT_RUN_TextChanged stops it.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If RTM_FILES_FOUND Then
            If spsuperseded_NOT_RUN.Visible = True Then
                Timer2.Interval = 100
            Else
                Timer2.Interval = 1000
            End If
            ' sichtbar(vis):=unsichtbar  ; unsichtbar(invis):=sichtbar
            spsuperseded_NOT_RUN.Visible = Not (spsuperseded_NOT_RUN.Visible)
        End If
    End Sub


End Class

' Tallies, for each package category, how many packages came from the input list or from the
' reference list, and how many carry ADD or REMOVE in their status. The tallies are then
' displayed. Cal_counters clears the four shared arrays Counters_in, Counters_new, Counters_ADD
' and Counters_remove, then walks PackInput from 1 to Datalines. For each package it calls
' add_counters once for every category slot whose condition holds, using a fixed slot order. A
' second pass pairs each LDR package with a partner found by FindFirst and tallies the pair into
' the slot after the last category, and show_counters runs only after both passes.
Partial Module MainProgram


#Region "count lists on Foundation MSG"

    ''' <summary>
    ''' Adds each value to the same slot of its array, and callers pass only 0 or 1, so each call
    ''' counts one package. It never clears anything, so totals build up across calls until
    ''' Cal_counters zeroes the arrays. An index past the end of any of the four arrays raises an
    ''' exception.
    ''' </summary>
    Public Sub add_counters(ByVal index As Integer, ByVal count_in As Integer, ByVal count_ref As Integer, ByVal count_Add As Integer, ByVal count_remove As Integer)
        Counters_in(index) += count_in
        Counters_new(index) += count_ref
        Counters_ADD(index) += count_Add
        Counters_remove(index) += count_remove
    End Sub
    ''' <summary>
    ''' Slot numbers come only from the order of the If blocks below. Base line is 0, LP is 1,
    ''' IE8/IE7 is 2, and so on through GDR LDR to keep at 37, with the LDR race slot at 38. The
    ''' four counter arrays therefore need at least 39 elements, and adding a category shifts every
    ''' later slot, including the race slot.
    ''' </summary>
    Public Sub Cal_counters(ByRef getop1 As Get_Check_Options1, ByRef getop2 As Get_Check_Options2, ByRef PackInput() As Package, ByVal Datalines As Long)

        Dim base_com_counter_ADD As Integer
        Dim base_com_counter_remove As Integer
        Dim bas_com_counter_in As Integer
        Dim Base_Com_counter_ref As Integer
        ' Walks through the category slots for each package. The race pass continues from whatever
        ' value the first pass leaves here.
        Dim basecom_counter_index As Integer = 0
        Dim counterindex As Integer
        Dim MD As Long
        ' Set when any category from IE8/IE7 onward (except Superseded and GDR LDR to keep) claims
        ' the package, and read only to decide the Other slot.
        Dim Fund_added As Boolean
        ' Working values for the LDR race pass. The return value of FindFirst is kept as the
        ' partner index, and ldr_found is the only test of whether a partner was found.
        Dim ldr_index As Long, ldr_lastinstallationPos As Long, ldr_LastremovePos As Long, ldr_search_pos As Long, ldr_found As Long
        Dim ldr_Base_Name As String
        Dim status_A As String, Status_B As String
        '----------------------------------------------------------------------------------------------------------------------
        basecom_counter_index = 0
        ' The bound comes from Counters_ADD alone, so the other three arrays must be at least as
        ' long for this loop to stay in range.
        For counterindex = 0 To Counters_ADD.Length - 1
            Counters_ADD(counterindex) = 0
            Counters_in(counterindex) = 0
            Counters_new(counterindex) = 0
            Counters_remove(counterindex) = 0
        Next
        '--------------------------------------------------------------------------------------------------------- count each option in the file
        For MD = 1 To Datalines
            ' PackInput is read from element 1, so element 0 is never counted, and Datalines must
            ' not exceed the array's upper bound.
            With PackInput(MD)
                ' Reset for every package, so one package's categories never leak into the next
                ' package's Other decision.
                Fund_added = False
                ' The test is a substring test, so a status of "REMOVE/ADD" sets both the ADD flag
                ' and the REMOVE flag to 1.
                If .StatusOfPack.Contains("ADD") Then
                    base_com_counter_ADD = 1
                Else
                    base_com_counter_ADD = 0
                End If
                If .StatusOfPack.Contains("REMOVE") Then
                    base_com_counter_remove = 1
                Else
                    base_com_counter_remove = 0
                End If
                ' The in flag and the ref flag are exclusive, so every slot a package enters gains
                ' exactly 1 in either Counters_in or Counters_new.
                If .Is_added_from_Ref Then
                    bas_com_counter_in = 0
                    Base_Com_counter_ref = 1
                Else
                    bas_com_counter_in = 1
                    Base_Com_counter_ref = 0
                End If
                '---------------------------------------------------------------------------------------- base line option

                basecom_counter_index = 0 ' ........................................................... base line option

                ' Slot 0 receives every package with no condition, so after the loop
                ' Counters_in(0) + Counters_new(0) equals Datalines.
                add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                basecom_counter_index = basecom_counter_index + 1 '....................................... LP option

                ' The LP slot does not set Fund_added, so an LDR package that matches no other
                ' category still counts under Other.
                If .LDR_Pack Then add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                basecom_counter_index = basecom_counter_index + 1 '....................................... IE8 or IE7
                If .Is_IE8_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... IE9
                If .Is_IE9_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... RSAT 
                ' Some categories also depend on the platform flags. RSAT and ADAM count only when
                ' the foundation is not a server, and ADFS, MediaServer, BPA, Cluster and Hyper-V
                ' count only on a server. A flagged package that fails its platform gate falls
                ' through to Other unless another category claims it.
                If .Is_RSAT_update And Not Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... ADAM (AD LDS)
                If .Is_ADLDS_update And Not Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... VPC
                If .Is_VPC_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... WIF 
                If .Is_WIF_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... WUA
                If .Is_WUA_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... ADFS
                If .Is_ADFS_update And Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... MediaServer role
                If .Is_MediaServer_update And Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... BPA
                If .Is_BPA_update And Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... SystemReadiness
                ' These slots compare the single Is_Other_Addition_name value for equality, so a
                ' package can match at most one of them. It can still count in the flag-based
                ' slots as well.
                If .Is_Other_Addition_name = SystemReadiness Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... WinHelp
                If .Is_Other_Addition_name = WinHelp Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Fmapi
                If .Is_Other_Addition_name = Fmapi Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... MSAgent
                If .Is_Other_Addition_name = MSAgent Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... NTBackup
                If .Is_Other_Addition_name = NTBackup Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... BrowserChoice
                If .Is_Other_Addition_name = BrowserChoice Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... WindowsActivation
                If .Is_Other_Addition_name = WindowsActivation Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... BPA
                ' BPA has two slots: slot 11 above for server foundations and this slot 19 for
                ' client foundations.
                If .Is_BPA_update And Foundation_is_Client Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... WinMan
                If .Is_Other_Addition_name = WinMan Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Cluster
                If .Is_Cluster_update And Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... AMDCoreParking
                If .Is_Other_Addition_name = AMDCoreParking Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '.................................. OEM-Drivers
                If .Is_Driver_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Embedded
                ' Embedded updates count only when the foundation itself is flagged as Embedded.
                If .Is_Embedded_update And Foundation_is_Embedded Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Hyper-v
                If .Is_HyperV_update And Foundation_is_Server Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... IIS 
                If .Is_IIS_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... MSMQ
                If .Is_MSMQ_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... NFS 
                If .Is_NFS_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... RemoteFX ' The WDS service is a criteria for adding the package. - it is found on both server and client platforms
                ' RemoteFX is gated on the foundation type input being one of the two W2008R2
                ' values rather than on the server or client flags.
                If .Is_RemoteFx_update And (FoundationTypeInp = W2008R2 Or FoundationTypeInp = W2008R2CORE) Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... SNMP 
                If .Is_SNMP_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... SUA 
                If .Is_SUA_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... wmp (Windows Media Player) and Windows Media Foundation.
                If .Is_wmp_Network_sharing_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Group Policy Preferences
                If .Is_GroupP_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Windows Server 2012 VM Stack Replacement
                If .Is_VMdriver_update Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                    Fund_added = True
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Superseded
                ' Superseded deliberately leaves Fund_added untouched, so a superseded package
                ' that no category claimed is counted both here and under Other.
                If .Is_Superseded Then
                    add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                End If
                basecom_counter_index = basecom_counter_index + 1 '....................................... Other option only for foundation
                ' Other collects packages that no category from IE8/IE7 through VM Stack claimed.
                ' For example, a package whose only flags are LDR_Pack and Is_Superseded counts in
                ' slots 0, 1, 35 and 36.
                If Not Fund_added Then add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                basecom_counter_index = basecom_counter_index + 1 '....................................... GDR LDR to keep
                ' This slot comes after Other and does not affect it, so it is counted
                ' independently of the categories.
                If .is_GDR_LDR_to_KEEP Then add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)

            End With
        Next MD
        '--------------------------------------------------------------------------------------------------------------------------
        ' Count the number of races LDRs 
        '
        basecom_counter_index = basecom_counter_index + 1 '.................................. LDR race counter
        ' The index moves one past the GDR LDR slot, to 38 after a non-empty first pass. When
        ' Datalines is 0, neither loop counts anything, so the odd index in that case is never
        ' used.
        For ldr_index = 1 To Datalines
            With PackInput(ldr_index)
                ' Only LDR packages start a race check, and packages without the marker below are
                ' skipped without counting.
                If .LDR_Pack Then
                    'The Base_Name field dont exist in ldr packages so it is calculated here:
                    ldr_Base_Name = ""
                    ' InStr is 1-based and case-sensitive, and it returns 0 when the marker is
                    ' absent, which skips the package.
                    ldr_lastinstallationPos = InStr(.Name, "BF_", CompareMethod.Binary)
                    If ldr_lastinstallationPos > 0 Then
                        ' Subtracting 1 converts to the 0-based index that String.Remove expects,
                        ' and only the first occurrence is stripped. For example, the name
                        ' "PKGBF_A" gives InStr 4, and Remove(3, 3) yields "PKGA".
                        ldr_Base_Name = .Name.Remove(ldr_lastinstallationPos - 1, 3)
                        ' The search window starts 30 rows before the current package, clamped to
                        ' row 1 by Math.Max, and runs to Datalines. The returned value is then
                        ' used directly as the partner's PackInput index.
                        ldr_LastremovePos = FindFirst(.KB, ldr_Base_Name, .VersionText, .ReleaseType, PackInput, Math.Max(1, ldr_index - 30), Datalines, ldr_search_pos, ldr_found) 'search back in lists for last installation the same BASE kb
                        If ldr_found > 0 Then
                            ' status_A belongs to the LDR package and Status_B to its partner.
                            ' Both are local copies, so rewriting them below leaves the packages
                            ' unchanged.
                            status_A = .StatusOfPack
                            Status_B = PackInput(ldr_LastremovePos).StatusOfPack
                            ' The flags are zeroed because they still hold the last package's
                            ' values from the first pass.
                            bas_com_counter_in = 0
                            Base_Com_counter_ref = 0
                            base_com_counter_ADD = 0
                            base_com_counter_remove = 0

                            ' When both sides are "REMOVE/ADD", all four flags are set. The rules
                            ' below only ever set flags to 1, so this pair counts in every column.
                            If status_A = "REMOVE/ADD" And Status_B = "REMOVE/ADD" Then
                                Base_Com_counter_ref = 1
                                bas_com_counter_in = 1
                                base_com_counter_ADD = 1
                                base_com_counter_remove = 1
                            End If
                            ' Normalising "REMOVE/ADD" to "OK" makes the later Contains("REMOVE")
                            ' tests treat such a package as not removed. For example, A
                            ' "REMOVE/ADD" with B "REMOVE", both from input, gives in 1 and remove
                            ' 1, driven by B alone.
                            If status_A = "REMOVE/ADD" Then status_A = "OK"
                            If Status_B = "REMOVE/ADD" Then Status_B = "OK"
                            ' Both packages came from the input list: the pair counts as in, and
                            ' as removed if either status still contains REMOVE.
                            If Not .Is_added_from_Ref And Not PackInput(ldr_LastremovePos).Is_added_from_Ref Then
                                bas_com_counter_in = 1  ' if it is'nt in the other list and it is'nt added but then remove from both lists it is'nt relevant
                                If status_A.Contains("REMOVE") Or Status_B.Contains("REMOVE") Then base_com_counter_remove = 1
                            End If
                            ' Both packages came from the reference list: the pair counts as ref,
                            ' and as added only when neither status contains REMOVE.
                            If .Is_added_from_Ref And PackInput(ldr_LastremovePos).Is_added_from_Ref Then
                                Base_Com_counter_ref = 1
                                If Not status_A.Contains("REMOVE") And Not Status_B.Contains("REMOVE") Then base_com_counter_ADD = 1
                            End If
                            ' This is reached for a mixed pair, where one package came from input
                            ' and one from reference, outside the both-"REMOVE/ADD" case. The pair
                            ' adds nothing to either origin column and counts as added only if
                            ' neither side is removed.
                            If bas_com_counter_in = 0 And Base_Com_counter_ref = 0 Then
                                If Not status_A.Contains("REMOVE") And Not Status_B.Contains("REMOVE") Then base_com_counter_ADD = 1
                            End If
                            ' One call is made for each LDR package that has a BF_ marker and a
                            ' found partner. Pairs where no rule fired still call here with all
                            ' zeros, which changes nothing.
                            add_counters(basecom_counter_index, bas_com_counter_in, Base_Com_counter_ref, base_com_counter_ADD, base_com_counter_remove)
                        End If
                    End If
                End If
            End With
        Next ldr_index
        '------------------------------------------------------------------
        show_counters()
    End Sub

#End Region


End Module

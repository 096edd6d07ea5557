' Builds a fixed table of special Windows 6.1 update packages in the shared PackSpezi array, turns
' dotted version text into Version fields, orders two Versions, and marks the entries of a package
' array that belong to one named component group. Get_SpecialUpdates_ThatMayBeMissing_in_Reference
' resets every slot from the Pack0 template and hand-fills slots 1 to 41. It then derives each
' slot's Version through Get_Version, and its Identity and filename from those values.
' Check_XX_State reads per-package flags, such as those set here, and appends removal advice to
' status fields while driving a progress bar on getop2. It finally hands the same array and count
' to Cal_counters.
Partial Module MainProgram

    ''' <summary>
    ''' ClientBPA and ServerBPA are also Case labels in Check_XX_State, so the group text passed
    ''' there must match these strings exactly.
    ''' </summary>
    Public Const ClientBPA As String = "ClientBPA"
    Public Const ServerBPA As String = "ServerBPA"

    ''' <summary>
    ''' Fills PackSpezi in place and sets NumberOfSpezi, taking its platform and embedded choices
    ''' from the shared Foundation_is_x86 and Foundation_is_Embedded flags. PackSpezi must reach at
    ''' least index 41, or the fixed slot assignments below go out of range.
    ''' </summary>
    Public Sub Get_SpecialUpdates_ThatMayBeMissing_in_Reference(ByVal FoundationType As Integer)

        Dim Index1, Index2 As Integer

        ' Starts at 1, leaving slot 0 as it was, and resets every slot up to the array's upper
        ' bound, including any beyond the 41 filled below, so entries from an earlier call don't
        ' survive.
        For Index2 = 1 To PackSpezi.Length - 1
            ' Each slot starts as the Pack0 template, so any field not set below keeps Pack0's
            ' value.
            PackSpezi(Index2) = Pack0
            PackSpezi(Index2).Is_added_from_Ref = True
            ' HexCode holds the integer value of the same 16-digit hex token that the loop below
            ' writes into each Identity string.
            PackSpezi(Index2).HexCode = Convert.ToInt64("31bf3856ad364e35", 16)
            PackSpezi(Index2).InstallTime = ""
            PackSpezi(Index2).State = ""
            PackSpezi(Index2).StatusOfPack = ""
            PackSpezi(Index2).StatusInfoOfPack = ""
            ' Plattform feeds the filenames as "x86" or "x64"; the Identity built below uses "x86"
            ' or "amd64" instead, chosen from the same flag.
            If Foundation_is_x86 Then
                PackSpezi(Index2).Plattform = "x86"
            Else
                PackSpezi(Index2).Plattform = "x64"
            End If

        Next

        'Date:07.10.2011
        'minimaler Version OS:Win7 SP1 and Win2008R2 SP1
        '10.09.2011	958830	959556		RemoteServerAdministrationTools-Package-TopLevel	update
        '			RemoteServerAdministrationTools-Package			Language Pack
        '04.09.2011	2539566			WinMan-WinIP-Package	hotfix							embedded 
        '24.08.2011	2570814			WinMan-WinIP-Package	hotfix							embedded 
        '25.08.2011	2607560			WinMan-WinIP-Package	hotfix							embedded 
        '05.04.2011	2603229			WinMS-BPAClientBPAModel-Update	update(former iso 2591244)	embedded (SBS2011 only )
        '23.08.2011	2561821			winsock-Package			hotfix					new minimaler Version 6.2.8102.0	embedded	
        '17.08.2011	2573437			winsock-Package			hotfix							embedded	
        '24.08.2011	2573449			winsock-Package			hotfix							embedded	
        '19.09.2011	2496290			winsock-Package			hotfix							embedded	
        '26.09.2011	2529073			WinMan-WinIP-Package	update							embedded	new
        '04.10.2011	2581464			efs-dui-Package			hotfix							embedded	
        '06.10.2011	2528984			winsock-Package			hotfix							embedded	new minimaler Version 6.2.8102.0
        '20.10.2011	2615763			winsock-Package			hotfix							embedded	new
        '31.10.2011	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package	win8 Featurepack	WinMan-WinIP-Package	embedded	
        '			WIN8IP-Microsoft-Windows-WMI-Providers-Package			LanguagePack		embedded	
        '14.11.2011	2484031			Microsoft-Windows-Hyper-V	Parent Partition	driver update	driver	embedded	new
        '23.01.2012 2416007 Microsoft-Windows-HyperV-Package~31bf3856ad364e35~amd64~~6.1.2.0
        '23.04.2012	958488	958488	SBS2011-Essentials-Addons-Package		Update						embedded; TopLevel for RSAT
        '03.08.2012	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package			Update		RSAT	embedded	Update
        '03.08.2012	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package		en-US	Languagepack	RSAT	embedded	Update
        '03.08.2012	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package			Update		RSAT		WinMan-WinIP-Package	embedded	Update

        '******************************  special updates of RSAT (update loaded with SBS2011 iso) *********************************************************************************************************
        '24.08.2011	958830			RemoteServerAdministrationTools-Package-TopLevel					RSAT				
        '12.09.2011	958830			RemoteServerAdministrationTools-Package							RSAT				
        ' Remark: KB2506143 Language Pack for RSAT included in WIN8IP-Microsoft-Windows-WMI-Providers-Package

        '*******************************special updates from KB958830 for RSAT		
        '24.08.2011	958830	958830		RemoteServerAdministrationTools-Package-TopLevel				BRITENIX-Pack	update	RSAT			included by RSAT_V_121_PLUS_Win7SP1
        'Release	958830			RemoteServerAdministrationTools-Package							RSAT			new MS12-014 version:6.1.7601.1751

        '***** temp.	Update removed from BRITENIX !
        '01.11.2012	907538			GRANT_MS_ACCESS_FOR_WINSWAPPER				Update					minimaler version	
        '********************************special updates eventual required additional for hyper-V-VPC--> Win = Win, and lower as XP	

        'MS11-051 1703761			Windows6.1-KB2478960-x86.msu	update	Windows6.1-KB2304000-v6001.msu												Version 6.1.2. or 6.1.0

        '*************************************************************************************************************************

        '15.09.2011	958830			RemoteServerAdministrationTools-Package-TopLevel					RSAT					


        PackSpezi(1).KB = 947821
        ' VersionText drives everything derived later: Get_Version turns it into Version, it ends
        ' each Identity, and its Build part picks the filename form; here Build 20 gives
        ' "Windows6.1-KB947821-v20-x86.msu" on x86.
        PackSpezi(1).VersionText = "6.1.20.0"
        PackSpezi(1).Name = PackSpezi(1).KB
        PackSpezi(1).Language = ""
        PackSpezi(1).ReleaseType = "Hotfix"
        '*************************************************************************************************************************Start SystemReadiness group
        PackSpezi(1).Is_Other_Addition_update = True
        ' Check_XX_State matches slot 1 for the SystemReadiness group because
        ' Is_Other_Addition_update is True and this name equals the group text.
        PackSpezi(1).Is_Other_Addition_name = SystemReadiness

        PackSpezi(2).KB = 2533552
        PackSpezi(2).VersionText = "6.1.1.1"
        PackSpezi(2).Name = PackSpezi(2).KB
        PackSpezi(2).Language = ""
        PackSpezi(2).ReleaseType = "Update"

        PackSpezi(3).KB = 976932
        ' Embedded foundations get 6.1.0.17514 and others 6.1.1.17514; both have Build 0 or 1, so
        ' the filename has no "-v" part either way.
        If Foundation_is_Embedded Then
            PackSpezi(3).VersionText = "6.1.0.17514"
        Else
            PackSpezi(3).VersionText = "6.1.1.17514"
        End If
        PackSpezi(3).Name = PackSpezi(3).KB
        PackSpezi(3).Language = ""
        PackSpezi(3).ReleaseType = "Service Pack"
        '****************************************************************************************************************************end SystemReadiness Group

        '11.05.2011	958559			Windows6.1-KB958559-x64-RefreshPkg.msu	win7SP1&R2SP1	VirtualPC-Package-TopLevel update | update | Version 6.1.7600.20628	(see next sheeet)

        PackSpezi(4).KB = 958559
        ' Slots 4 to 7 use a package name instead of the KB number, so their Identity reads
        ' "Microsoft-Windows-VirtualPC-Package-TopLevel~…" and so on.
        PackSpezi(4).VersionText = "7.1.7600.16393"
        PackSpezi(4).Name = "VirtualPC-Package-TopLevel"
        PackSpezi(4).Language = ""
        PackSpezi(4).ReleaseType = "Update"
        ' Is_VPC_update is the flag Check_XX_State reads when called with "VPC".
        PackSpezi(4).Is_VPC_update = True
        ' On x86 this yields "Windows6.1-KB958559-x86-RefreshPkg.msu"; because the filename is
        ' already set, the filename rule in the loop below never applies to this slot.
        PackSpezi(4).filename = "Windows6.1-KB" & PackSpezi(4).KB & "-" & PackSpezi(4).Plattform & "-RefreshPkg.msu"

        '04.10.2011	958830			Windows6.1-KB958830-x86-RefreshPkg.msu	win7SP1&R2SP1	VirtualPC-Package-TopLevel update | update | Version 6.1.7600.20628	(see next sheeet)

        PackSpezi(5).KB = 958830
        PackSpezi(5).VersionText = "6.1.7600.16385"
        PackSpezi(5).Name = "RemoteServerAdministrationTools-Package-TopLevel"
        PackSpezi(5).Language = ""
        PackSpezi(5).ReleaseType = "Update"
        ' Is_RSAT_update ties slots 5 to 7 to the "RSAT" case of Check_XX_State.
        PackSpezi(5).Is_RSAT_update = True
        PackSpezi(5).filename = "Windows6.1-KB" & PackSpezi(5).KB & "-" & PackSpezi(5).Plattform & "-RefreshPkg.msu"

        '12.09.2011  958830          Windows6.1-KB958830-x86-RefreshPkg.msu	win7SP1&R2SP1	RemoteServerAdministrationTools-Package	Language Pack | l|a|n|g | EN-US | win7SP1 (x64&x86) & win2008R2SP1)	Version 6.1.7600.20837

        PackSpezi(6).KB = 958830
        ' Slots 6 and 7 share KB, name and version and differ in Language and ReleaseType, so
        ' their Identity strings differ only in the language token, "…~en-US~6.1.7601.17514"
        ' against "…~~6.1.7601.17514".
        PackSpezi(6).VersionText = "6.1.7601.17514"
        PackSpezi(6).Name = "RemoteServerAdministrationTools-Package"
        PackSpezi(6).Language = "en-US"
        PackSpezi(6).ReleaseType = "Language Pack"
        PackSpezi(6).Is_RSAT_update = True
        PackSpezi(6).filename = "Windows6.1-KB" & PackSpezi(6).KB & "-" & PackSpezi(6).Plattform & "-RefreshPkg.msu"


        '12.09.2011	958830			Windows6.1-KB958830-x86-RefreshPkg.msu	win7SP1&R2SP1	RemoteServerAdministrationTools-Package	Feature Pack	win7SP1(x64&x86)	Version 6.1.7600.20837

        PackSpezi(7).KB = 958830
        PackSpezi(7).VersionText = "6.1.7601.17514"
        PackSpezi(7).Name = "RemoteServerAdministrationTools-Package"
        PackSpezi(7).Language = ""
        PackSpezi(7).ReleaseType = "Feature Pack"
        PackSpezi(7).Is_RSAT_update = True
        PackSpezi(7).filename = "Windows6.1-KB" & PackSpezi(7).KB & "-" & PackSpezi(7).Plattform & "-RefreshPkg.msu"

        '11.07.2011  917607			Winhelp-Update-Server	win7SP1&R2SP1	Winhelp-Update-Server-TopLevel	update|update| 6.1.0.0 | 6.1.0.1 |update
        '********************************************************************************************************************************Start Win Help Group		
        PackSpezi(8).KB = 917607
        PackSpezi(8).VersionText = "6.1.0.1"
        PackSpezi(8).Name = "Winhelp-Update-Server-TopLevel"
        PackSpezi(8).Language = ""
        PackSpezi(8).ReleaseType = "Update"
        PackSpezi(8).Is_Other_Addition_update = True
        ' Puts slot 8 in the WinHelp group, matched by Check_XX_State through the shared name like
        ' SystemReadiness.
        PackSpezi(8).Is_Other_Addition_name = WinHelp

        '28.04.2011  976002                        update|update| 6.1.0.0	
        '********************************************************************************************************************************start OneYearCycle group		
        PackSpezi(9).KB = 976002
        '* Date	KB-number_packet/msu.pkg	KB-number_MSI/MISP	filename	Package-name	"L/A/D/G/ A= addition, D=driver, G=GDR, l= languae pack  "	language	defined type	Bemerkungen	Version MSI/MSIP	Version OS|win7SP1&Win2008R2SP1 
        If Foundation_is_x86 Then
            ' The x86 and x64 builds carry different revisions, 13 and 14; both have Build 1,
            ' giving the plain "-x86.msu" or "-x64.msu" filename.
            PackSpezi(9).VersionText = "6.1.1.13"
        Else
            PackSpezi(9).VersionText = "6.1.1.14"
        End If
        PackSpezi(9).Name = PackSpezi(9).KB
        PackSpezi(9).Language = ""
        PackSpezi(9).ReleaseType = "Update"
        PackSpezi(9).Is_Other_Addition_update = True
        ' Puts slot 9 in the BrowserChoice group for Check_XX_State.
        PackSpezi(9).Is_Other_Addition_name = BrowserChoice
        'Start SBS2011  bmade from dec iso SBS2011

        '11.04.2011 2603229 2609678	WIN7ANDW2KR2-KB2603229-x64.msu|WIN7ANDW2KR2-KB2603229-x86.msu	WinMS-BPAClientBPAModel-Update~C9F7D1BE-926A-4C37-BFB5-AB68CB1203FC*	Windows6.1-KB2652021-x86.msp?	ModelUpdate|BPA|	v1.0 (Update)	September 6, 2011 | October |	
        '********************************************************************************************************************************start ClientBPA Group		

        PackSpezi(10).KB = 2603229
        ' Slot 10 carries no group flag and serves as the base from which slot 11 is assigned.
        PackSpezi(10).VersionText = "6.1.1.0"
        PackSpezi(10).Name = PackSpezi(10).KB
        PackSpezi(10).Language = ""
        PackSpezi(10).ReleaseType = "Update"
        'End of SBS2011

        PackSpezi(11) = PackSpezi(10)
        ' Slot 11 is assigned from slot 10 and then renamed with a "BF_" prefix and flagged
        ' LDR_Pack. The same pairing repeats for 14/15 through 40/41. The prefix flows into its
        ' Identity, as in "Microsoft-Windows-BF_2603229~…".
        PackSpezi(11).Name = "BF_" & PackSpezi(11).KB
        PackSpezi(11).LDR_Pack = True

        '23.04.2012	958488	958488	SBS2011-Essentials-Addons-Package		Update							embedded; TopLevel for RSAT
        PackSpezi(12).KB = 958488
        PackSpezi(12).VersionText = "6.2.7600.16513"
        PackSpezi(12).Name = PackSpezi(12).KB
        PackSpezi(12).Language = ""
        PackSpezi(12).ReleaseType = "Update"
        ' The "-v6001.msu" suffix is set here, so this slot keeps it even though Build 7600 would
        ' otherwise give a plain name.
        PackSpezi(12).filename = "Windows6.1-KB" & PackSpezi(12).KB & "-" & PackSpezi(12).Plattform & "-v6001.msu"


        'Winman
        '06.10.2011	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package	win8 Featurepack	WinMan-WinIP-Package	embedded	

        PackSpezi(13).KB = 2506143
        ' Build 7601 is above 1000, so slots 13, 36 and 37 all get the same plain
        ' "Windows6.1-KB2506143-<platform>.msu" filename.
        PackSpezi(13).VersionText = "7.1.7601.195"
        ' Slot 13 is the top-level WinMan entry; slot 36 below carries the same KB and group under
        ' another name.
        PackSpezi(13).Name = "WinMan-WinIP-Package-TopLevel"
        PackSpezi(13).Language = ""
        PackSpezi(13).ReleaseType = "Update"
        PackSpezi(13).Is_Other_Addition_update = True
        PackSpezi(13).Is_Other_Addition_name = WinMan

        '05.09.2011	2539566			WinMan-WinIP-Package	hotfix							embedded 
        'Embedded
        PackSpezi(14).KB = 2539566
        PackSpezi(14).VersionText = "6.1.1.0"
        PackSpezi(14).Name = PackSpezi(14).KB
        PackSpezi(14).Language = ""
        PackSpezi(14).ReleaseType = "Hotfix"
        PackSpezi(14).Is_Embedded_update = True

        PackSpezi(15) = PackSpezi(14)
        PackSpezi(15).Name = "BF_" & PackSpezi(15).KB
        PackSpezi(15).LDR_Pack = True
        '25.08.2011	2570814			WinMan-WinIP-Package	hotfix							embedded 
        PackSpezi(16).KB = 2570814
        PackSpezi(16).VersionText = "6.1.1.0"
        PackSpezi(16).Name = PackSpezi(16).KB
        PackSpezi(16).Language = ""
        PackSpezi(16).ReleaseType = "Hotfix"
        PackSpezi(16).Is_Embedded_update = True

        PackSpezi(17) = PackSpezi(16)
        PackSpezi(17).Name = "BF_" & PackSpezi(17).KB
        PackSpezi(17).LDR_Pack = True

        '25.08.2011	2607560			WinMan-WinIP-Package	hotfix							embedded 

        PackSpezi(18).KB = 2607560
        PackSpezi(18).VersionText = "6.1.1.0"
        PackSpezi(18).Name = PackSpezi(18).KB
        PackSpezi(18).Language = ""
        PackSpezi(18).ReleaseType = "Hotfix"
        PackSpezi(18).Version = Get_Version(PackSpezi(18).VersionText)
        PackSpezi(18).Is_Embedded_update = True

        PackSpezi(19) = PackSpezi(18)
        PackSpezi(19).Name = "BF_" & PackSpezi(19).KB
        PackSpezi(19).LDR_Pack = True

        'winsock
        '23.08.2011	2561821			winsock-Package	hotfix					new minimaler Version 6.2.8102.0	embedded	
        PackSpezi(20).KB = 2561821
        ' Build 2 puts "-v2-" into the name, "Windows6.1-KB2561821-v2-x64.msu" on x64, and the
        ' paired BF_ slot 21 gets the same filename.
        PackSpezi(20).VersionText = "6.1.2.0"
        PackSpezi(20).Name = PackSpezi(20).KB
        PackSpezi(20).Language = ""
        PackSpezi(20).ReleaseType = "Hotfix"
        PackSpezi(20).Is_Embedded_update = True

        PackSpezi(21) = PackSpezi(20)
        PackSpezi(21).Name = "BF_" & PackSpezi(21).KB
        PackSpezi(21).LDR_Pack = True

        '17.08.2011	2573437			winsock-Package	hotfix							embedded	
        PackSpezi(22).KB = 2573437
        PackSpezi(22).VersionText = "6.1.1.0"
        PackSpezi(22).Name = PackSpezi(22).KB
        PackSpezi(22).Language = ""
        PackSpezi(22).ReleaseType = "Hotfix"
        PackSpezi(22).Is_Embedded_update = True

        PackSpezi(23) = PackSpezi(22)
        PackSpezi(23).Name = "BF_" & PackSpezi(23).KB
        PackSpezi(23).LDR_Pack = True
        '24.08.2011	2573449			winsock-Package	hotfix							embedded	
        PackSpezi(24).KB = 2573449
        PackSpezi(24).VersionText = "6.1.1.0"
        PackSpezi(24).Name = PackSpezi(24).KB
        PackSpezi(24).Language = ""
        PackSpezi(24).ReleaseType = "Hotfix"
        PackSpezi(24).Is_Embedded_update = True

        PackSpezi(25) = PackSpezi(24)
        PackSpezi(25).Name = "BF_" & PackSpezi(25).KB
        PackSpezi(25).LDR_Pack = True

        '19.09.2011	2496290			winsock-Package	hotfix							embedded	
        PackSpezi(26).KB = 2496290
        PackSpezi(26).VersionText = "6.1.2.0"
        PackSpezi(26).Name = PackSpezi(26).KB
        PackSpezi(26).Language = ""
        PackSpezi(26).ReleaseType = "Hotfix"
        PackSpezi(26).Is_Embedded_update = True

        PackSpezi(27) = PackSpezi(26)
        PackSpezi(27).Name = "BF_" & PackSpezi(27).KB
        PackSpezi(27).LDR_Pack = True

        '26.09.2011	2529073			WinMan-WinIP-Package	update							embedded	new
        PackSpezi(28).KB = 2529073
        PackSpezi(28).VersionText = "6.1.1.0"
        PackSpezi(28).Name = PackSpezi(28).KB
        PackSpezi(28).Language = ""
        PackSpezi(28).ReleaseType = "Update"
        PackSpezi(28).Is_Embedded_update = True

        PackSpezi(29) = PackSpezi(28)
        PackSpezi(29).Name = "BF_" & PackSpezi(29).KB
        PackSpezi(29).LDR_Pack = True
        '04.10.2011	2581464			efs-dui-Package	hotfix							embedded	
        PackSpezi(30).KB = 2581464
        PackSpezi(30).VersionText = "6.1.1.0"
        PackSpezi(30).Name = PackSpezi(30).KB
        PackSpezi(30).Language = ""
        PackSpezi(30).ReleaseType = "Hotfix"
        PackSpezi(30).Is_Embedded_update = True

        PackSpezi(31) = PackSpezi(30)
        PackSpezi(31).Name = "BF_" & PackSpezi(31).KB
        PackSpezi(31).LDR_Pack = True

        '06.10.2011	2528984			winsock-Package	hotfix							embedded	new minimaler Version 6.2.8102.0
        PackSpezi(32).KB = 2528984
        PackSpezi(32).VersionText = "6.1.2.0"
        PackSpezi(32).Name = PackSpezi(32).KB
        PackSpezi(32).Language = ""
        PackSpezi(32).ReleaseType = "Hotfix"
        PackSpezi(32).Is_Embedded_update = True

        PackSpezi(33) = PackSpezi(32)
        PackSpezi(33).Name = "BF_" & PackSpezi(33).KB
        PackSpezi(33).LDR_Pack = True
        '20.10.2011	2615763			winsock-Package	hotfix							embedded	new
        PackSpezi(34).KB = 2615763
        PackSpezi(34).VersionText = "6.1.2.0"
        PackSpezi(34).Name = PackSpezi(34).KB
        PackSpezi(34).Language = ""
        PackSpezi(34).ReleaseType = "Hotfix"
        PackSpezi(34).Is_Embedded_update = True

        PackSpezi(35) = PackSpezi(34)
        PackSpezi(35).Name = "BF_" & PackSpezi(35).KB
        PackSpezi(35).LDR_Pack = True
        'WinMan
        '31.10.2011	2506143			WIN8IP-Microsoft-Windows-WMI-Providers-Package	win8 Featurepack	WinMan-WinIP-Package	embedded	
        '			WIN8IP-Microsoft-Windows-WMI-Providers-Package			LanguagePack		embedded	
        PackSpezi(36).KB = 2506143
        PackSpezi(36).VersionText = "7.1.7601.195"
        PackSpezi(36).Name = "WIN8IP-Microsoft-Windows-WMI-Providers"
        PackSpezi(36).Language = ""
        PackSpezi(36).ReleaseType = "Feature Pack"
        PackSpezi(36).Is_Other_Addition_update = True
        PackSpezi(36).Is_Other_Addition_name = WinMan

        ' Slot 37 repeats slot 36 as the en-US language pack; only Language and ReleaseType
        ' change, so only the language token of its Identity differs.
        PackSpezi(37) = PackSpezi(36)
        PackSpezi(37).Language = "en-US"
        PackSpezi(37).ReleaseType = "Language Pack"
        '*******Hyper-V
        '14.11.2011	2484031			Microsoft-Windows-Hyper-V	Parent Partition	driver update	driver	embedded	new
        PackSpezi(38).KB = 2484031
        PackSpezi(38).VersionText = "6.1.1.0"
        PackSpezi(38).Name = PackSpezi(38).KB
        PackSpezi(38).Language = ""
        PackSpezi(38).ReleaseType = "Hotfix"
        ' Slots 38 to 41 set Is_Driver_update instead of a group name.
        PackSpezi(38).Is_Driver_update = True

        PackSpezi(39) = PackSpezi(38)
        PackSpezi(39).Name = "BF_" & PackSpezi(39).KB
        PackSpezi(39).LDR_Pack = True
        '23.01.2012 2416007 Microsoft-Windows-HyperV-Package~31bf3856ad364e35~amd64~~6.1.2.0
        PackSpezi(40).KB = 2416007
        PackSpezi(40).VersionText = "6.1.2.0"
        PackSpezi(40).Name = PackSpezi(40).KB
        PackSpezi(40).Language = ""
        PackSpezi(40).ReleaseType = "Hotfix"
        PackSpezi(40).Is_Driver_update = True

        PackSpezi(41) = PackSpezi(40)
        PackSpezi(41).Name = "BF_" & PackSpezi(41).KB
        PackSpezi(41).LDR_Pack = True

        ' Must equal the highest slot filled above, since the loop below derives Version, Identity
        ' and filename only up to this slot; a new slot 42 needs this raised and PackSpezi long
        ' enough.
        NumberOfSpezi = 41

        For Index1 = 1 To NumberOfSpezi

            '*	Date	KB-number_packet/msu.pkg	KB-number_MSI/MISP	filename	Package-name	L/A/D/G/ A= addition, D=driver, G=GDR ,"   L= languae pack "	language	defined type	Bemerkungen	
            'Version MSI/MIPS	Version OS|win7SP1 and Win2008R2SP1 OHNE Empfelung nicht gültig! 
            'Version of NecessaryMSI/MISP Files | min.Version MSI/MSIP-Package | file_specialEmpfehlung	
            '30.03.2011	2487522	2553503	Windows6.1-KB2487522-x86.msu	update | 6.1.4.0	Windows6.1-KB2553503-v6001.msp	Microsoft-Windows-Installer-System-Tools-Package
            PackSpezi(Index1).Version = Get_Version(PackSpezi(Index1).VersionText)

            If PackSpezi(Index1).Identity = "" Then
                If Foundation_is_x86 Then
                    PackSpezi(Index1).Identity = "Microsoft-Windows-" & PackSpezi(Index1).Name & "~31bf3856ad364e35~x86~" &
                                    PackSpezi(Index1).Language &
                                    "~" & PackSpezi(Index1).VersionText
                Else

                    PackSpezi(Index1).Identity = "Microsoft-Windows-" & PackSpezi(Index1).Name &
                            "~31bf3856ad364e35~amd64~" & PackSpezi(Index1).Language &
                                    "~" & PackSpezi(Index1).VersionText
                End If
            End If

            ' Slots given a filename above, such as 4 to 7 and 12, keep it, and the Build
            ' rule below is skipped for them.
            If PackSpezi(Index1).filename = "" Then
                If PackSpezi(Index1).Version.Build <= 1 Or PackSpezi(Index1).Version.Build > 1000 Then
                    PackSpezi(Index1).filename = "Windows6.1-KB" & _
                                    PackSpezi(Index1).KB & "-" & PackSpezi(Index1).Plattform & ".msu"
                Else
                    PackSpezi(Index1).filename = "Windows6.1-KB" & _
                                    PackSpezi(Index1).KB & "-v" & PackSpezi(Index1).Version.Build & "-" & PackSpezi(Index1).Plattform & ".msu"
                End If
            End If

        Next Index1

    End Sub


    '*****************************************************
    Public Function CompVersion(ByRef Version1 As Version, ByRef Version2 As Version) As Integer

        'input 1 >2 =1
        'input 1 <2 =-1
        'input 1 =2 =0

        CompVersion = 2
        ' Compares Major, then Minor, Build and Revision, and the first field that differs
        ' decides, so a later field never outweighs an earlier one. For example, 6.1.7601.1
        ' against 6.1.7600.20000 returns 1, because Build 7601 beats 7600 before Revision is
        ' looked at. Every branch assigns 1, -1 or 0, so the starting 2 is never returned, and
        ' both ByRef arguments are only read.
        If Version1.Major > Version2.Major Then
            CompVersion = 1
        Else
            If Version1.Major < Version2.Major Then
                CompVersion = -1
            Else
                If Version1.Minor > Version2.Minor Then
                    CompVersion = 1
                Else
                    If Version1.Minor < Version2.Minor Then
                        CompVersion = -1
                    Else
                        If Version1.Build > Version2.Build Then
                            CompVersion = 1
                        Else
                            If Version1.Build < Version2.Build Then
                                CompVersion = -1
                            Else
                                If Version1.Revision > Version2.Revision Then
                                    CompVersion = 1
                                Else
                                    If Version1.Revision < Version2.Revision Then
                                        CompVersion = -1
                                    Else
                                        CompVersion = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    Public Function Get_Version(ByVal TextVersion As String) As Version

        Dim pos As Integer
        ' Fields not reached keep Version0's values: "6.1" stops after Minor, leaving Build and
        ' Revision as in Version0.
        Get_Version = Version0

        ' Each step has three outcomes. With no separator, the remaining text is the last field
        ' and the function returns. A separator at position 1 means an empty field, read as 0.
        ' Otherwise the digits before the separator are converted with CInt.
        pos = InStr(TextVersion, ".")
        Select Case pos
            Case 0
                ' The whole remaining text is converted implicitly here; text that isn't a number,
                ' including an empty string, fails conversion and throws.
                Get_Version.Major = TextVersion
                Exit Function
            Case 1
                Get_Version.Major = 0
            Case Else
                Get_Version.Major = CInt(Mid(TextVersion, 1, pos - 1))
        End Select
        TextVersion = Mid(TextVersion, pos + 1)

        pos = InStr(TextVersion, ".")
        Select Case pos
            Case 0
                Get_Version.Minor = TextVersion
                Exit Function
            Case 1
                Get_Version.Minor = 0
            Case Else
                Get_Version.Minor = CInt(Mid(TextVersion, 1, pos - 1))
        End Select
        TextVersion = Mid(TextVersion, pos + 1)

        pos = InStr(TextVersion, ".")
        Select Case pos
            Case 0
                Get_Version.Build = TextVersion
                Exit Function
            Case 1
                Get_Version.Build = 0
            Case Else
                Get_Version.Build = CInt(Mid(TextVersion, 1, pos - 1))
        End Select
        TextVersion = Mid(TextVersion, pos + 1)

        ' Unlike the three fields before it, the revision ends at a space, so words after the
        ' number are dropped: "6.1.7601.17514 extra" yields Revision 17514. With no space, the
        ' whole remainder goes to Revision.
        pos = InStr(TextVersion, " ")
        Select Case pos
            Case 0
                Get_Version.Revision = TextVersion
                Exit Function
            Case 1
                Get_Version.Revision = 0
            Case Else
                Get_Version.Revision = CInt(Mid(TextVersion, 1, pos - 1))
        End Select
        TextVersion = Mid(TextVersion, pos + 1)

    End Function

    ''' <summary>
    ''' Walks Packinput from 1 to DataLines, so element 0 is skipped and the array needs at least
    ''' DataLines + 1 elements. For each entry in the group named by XX_text, it appends advice to
    ''' StatusInfoOfPack and may extend StatusOfPack. It then calls Cal_counters; getop2 supplies
    ''' the label and progress bar, while getop1 is only passed on.
    ''' </summary>
    Public Sub Check_XX_State(ByVal XX_text As String, _
                                ByVal Check_for_XX_checked As Boolean, _
                                ByRef Packinput() As Package, _
                                ByVal DataLines As Long, _
                                ByRef getop2 As Get_Check_Options2, _
                                ByRef getop1 As Get_Check_Options1)


        ' Starts False and is reassigned on every entry for each listed group; an XX_text matching
        ' no Case leaves it False, so no entry is changed.
        Dim XX_is_in_Entry As Boolean = False
        ' Defaults to the group's own text; only "IE8", ServerBPA and ClientBPA replace it, the
        ' BPA cases with each entry's Is_BPA_Name.
        Dim XX_Other_text As String = XX_text
        Dim StatusinfoText As String
        Dim StatusinfoText2 As String
        Dim Index2 As Long


        getop2.Action_Text.Text = "Checking" & " " & XX_text & " " & "updates"
        getop2.ProgressBar1.Visible = True
        ' CInt of DataLines overflows above Integer.MaxValue, so counts must fit an Integer.
        getop2.ProgressBar1.Maximum = CInt(DataLines)
        getop2.ProgressBar1.Minimum = 0
        getop2.ProgressBar1.Value = 0
        ' Step is about 2 percent of the range, at least 2: 1000 lines give Max(10, 1) * 2 = 20,
        ' while 50 lines give Max(0.5, 1) * 2 = 2.
        getop2.ProgressBar1.Step = CInt(Math.Max(DataLines / 100, 1) * 2)
        getop2.Update()


        For Index2 = 1 To DataLines

            With Packinput(CInt(Index2))

                ' Repaints only when the index has moved a full Step past the shown value, plus on
                ' the first and last entry, so a long list doesn't force a repaint per entry; with
                ' Step 20 the bar moves at 1, 21, 41 and so on.
                If Index2 >= getop2.ProgressBar1.Value + getop2.ProgressBar1.Step Or Index2 = 1 Or Index2 = DataLines Then
                    getop2.ProgressBar1.Value = CInt(Index2)
                    getop2.Update()
                End If

                ' Most groups are matched through a dedicated Boolean flag. The shared-name groups
                ' need Is_Other_Addition_update True and Is_Other_Addition_name equal to XX_text,
                ' as set for slots 1, 8, 9, 13 and 36 in the table above.
                Select Case XX_text
                    Case "IE8"
                        XX_is_in_Entry = .Is_IE8_update
                        ' For IE8 the other text is fixed to "IE9", which flips the wording below
                        ' to say IE9 is present.
                        XX_Other_text = "IE9"
                    Case "IE9"
                        XX_is_in_Entry = .Is_IE9_update
                    Case "RSAT"
                        XX_is_in_Entry = .Is_RSAT_update
                    Case "ADLDS"
                        XX_is_in_Entry = .Is_ADLDS_update
                    Case "VPC"
                        XX_is_in_Entry = .Is_VPC_update
                    Case "WIF"
                        XX_is_in_Entry = .Is_WIF_update
                    Case "WUA"
                        XX_is_in_Entry = .Is_WUA_update
                    Case "ADFS 2.0"
                        XX_is_in_Entry = .Is_ADFS_update
                    Case "MediaServer"
                        XX_is_in_Entry = .Is_MediaServer_update
                    Case ServerBPA
                        XX_is_in_Entry = .Is_BPA_update
                        ' For ServerBPA the entry's Is_BPA_Name becomes the other text, so
                        ' messages name that package rather than "ServerBPA".
                        XX_Other_text = .Is_BPA_Name
                    Case SystemReadiness
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case WinHelp
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case Fmapi
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case MSAgent
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case NTBackup
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case BrowserChoice
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case AMDCoreParking
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case WindowsActivation
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                    Case ClientBPA
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                        ' ClientBPA matches by group name like the others, but still takes its
                        ' message text from Is_BPA_Name.
                        XX_Other_text = .Is_BPA_Name
                    Case WinMan
                        XX_is_in_Entry = .Is_Other_Addition_update And .Is_Other_Addition_name = XX_text
                End Select


                If XX_is_in_Entry Then

                    ' IE8 gets the "present" wording and every other group the "not present"
                    ' wording; XX_text "RSAT" appends "RSAT not present. You can remove this
                    ' package for RSAT! ".
                    If XX_text = "IE8" Then
                        StatusinfoText = XX_Other_text & " " & "present. You can remove this package for " & XX_text & "! "
                        StatusinfoText2 = "Nevertheless, this is a package for" & " " & XX_text & _
                        ", but " & XX_Other_text & " is/are installed! "
                    Else
                        StatusinfoText = XX_text & " " & "not present. You can remove this package for " & XX_Other_text & "! "
                        StatusinfoText2 = "Nevertheless, this is a package for" & " " & XX_Other_text & _
                        ", but " & XX_text & " is/are not installed! "
                    End If

                    ' With Check_for_XX_checked False, only a StatusOfPack of exactly "OK" or
                    ' "unknown" gains "/REMOVE", so "OK" becomes "OK/REMOVE". Other statuses keep
                    ' their value but still get the advice text. A second pass leaves "OK/REMOVE"
                    ' as it is, since it no longer matches.
                    If Not Check_for_XX_checked Then
                        Select Case .StatusOfPack
                            Case "OK"
                                .StatusOfPack = .StatusOfPack & "/REMOVE"
                            Case "unknown"
                                .StatusOfPack = .StatusOfPack & "/REMOVE"
                        End Select
                        .StatusInfoOfPack = .StatusInfoOfPack & StatusinfoText
                    Else
                        ' With the flag True, statuses in the OK family and "ADD" get the
                        ' "Nevertheless" text and anything else the plain advice; StatusOfPack
                        ' itself is not changed in this branch.
                        Select Case .StatusOfPack
                            Case "OK", "OK/GDR", "OK/ADD", "OK/LDR", "ADD"

                                .StatusInfoOfPack = .StatusInfoOfPack & StatusinfoText2
                            Case Else
                                .StatusInfoOfPack = .StatusInfoOfPack & StatusinfoText
                        End Select
                    End If
                End If

            End With


        Next Index2

        ' Runs once after the loop on the same array and DataLines, so it sees every status change
        ' made above.
        Call Cal_counters(getop1, getop2, Packinput, DataLines)

    End Sub


End Module

' Fills a set of module-level arrays with fixed lists of numbers, one Get_ routine per list, each
' also setting a companion count. Most routines put 1 in slot 0, store entries from slot 1 upward,
' and set the count to the highest filled index. They then call Array.Sort on slots 1 through that
' count only, so slot 0 keeps its value and the list ends up ascending. Get_Updates_for_RTM
' instead builds its array from a literal and strips zero placeholders before sorting.
' Get_Other_Addition_Updates and Get_BPA_Updates fill kb/name pairs in assignment order, and
' Get_Embedded_Updates fills its list only when Foundation_is_Embedded is True. A routine must run
' before its array and count are read, and no routine clears slots above its count.
Partial Module MainProgram

    ''' <summary>
    ''' These strings become the name field of Other_Addition_Updates entries; NTBackup is given to
    ''' two entries there.
    ''' </summary>
    Public Const SystemReadiness As String = "SystemReadiness"
    Public Const WinHelp As String = "WinHelp"
    Public Const Fmapi As String = "Fmapi"
    Public Const MSAgent As String = "MSAgent"
    Public Const NTBackup As String = "NTBackup"
    Public Const BrowserChoice As String = "BrowserChoice"
    ''' <summary>
    ''' The value starts with an extra word, so the stored text is not the same as the constant's
    ''' name.
    ''' </summary>
    Public Const AMDCoreParking As String = "disable AMDCoreParking"
    Public Const WindowsActivation As String = "WindowsActivation"
    Public Const WinMan As String = "WinMan"

    ''' <summary>
    ''' Entries are written out of order and the final sort orders them; for example 958488, written
    ''' last at slot 17, ends in slot 1.
    ''' </summary>
    Sub Get_Old_Updates_That_Apply()

        ' Slot 0 lies outside the range passed to Array.Sort, so its 1 is never moved.
        OldUpdatesThatApply(0) = 1

        OldUpdatesThatApply(1) = 975363
        OldUpdatesThatApply(2) = 976210
        OldUpdatesThatApply(3) = 977377
        OldUpdatesThatApply(4) = 979580
        OldUpdatesThatApply(5) = 980295
        OldUpdatesThatApply(6) = 981813
        OldUpdatesThatApply(7) = 983246
        OldUpdatesThatApply(8) = 2264107
        OldUpdatesThatApply(9) = 2305420
        OldUpdatesThatApply(10) = 2393802


        OldUpdatesThatApply(11) = 2408168

        OldUpdatesThatApply(12) = 2446496
        OldUpdatesThatApply(13) = 2498472

        OldUpdatesThatApply(14) = 975697
        OldUpdatesThatApply(15) = 2446709
        OldUpdatesThatApply(16) = 2483614
        OldUpdatesThatApply(17) = 958488


        ' The count equals the highest filled index and is also the length given to the sort. If
        ' an entry is added without raising the count, that entry stays unsorted beyond the end of
        ' the list.
        NumberOfOldUpdates = 17

        ' Array.Sort(array, start, length) sorts the 17 elements at indices 1 through 17 in
        ' ascending order.
        Array.Sort(OldUpdatesThatApply, 1, NumberOfOldUpdates)
    End Sub

    ''' <summary>
    ''' Replaces Updates_for_RTM with a new array built from a literal, so its length comes from the
    ''' literal. The leading 1 takes the slot-0 role and the two trailing zeros are placeholders
    ''' that are removed below.
    ''' </summary>
    Sub Get_Updates_for_RTM()
        Dim i As Long = 0

        Updates_for_RTM = New Long() {1, 333333, 961605, 972583, 974039, 974204, 974587, 974638, 974940, 974944, 975076, 975360, 975620, _
                                      976093, 976296, 976887, 976910, 977348, 977415, 977534, 977570, 977608, 977927, 978125, 979056, _
                                      979948, 980464, 980642, 980727, 980941, 981284, 981287, 981614, 981615, 981791, 981833, 982296, 982347, _
                                      982454, 982633, 982663, 982927, 982937, 982938, 983554, 2028686, 2028765, 2028837, 2029033, 2135160, 2151543, _
                                      2191614, 2213970, 2250979, 2257386, 2272757, 2275828, 2281332, 2288536, 2297384, 2315412, 2388129, 2388149, _
                                      2388153, 2388158, 2388173, 2443709, 2456891, 2461007, 2478661, 2481091, 2487324, 2494418, 2504603, 2517374, _
                                      2518867, 2521175, 2521658, 2535512, 2536687, 2539634, 2544660, 2572076, 2580149, 2608565, _
                                      2555486, 2656355, 2633879, 2661227, 0, 0}
        ' The literal has 91 elements, so the count starts at 90 and covers indices 1 through 90,
        ' including both zeros.
        NumberOfUpdates_for_RTM = Updates_for_RTM.Length - 1
        ' Every other entry is positive, so this sort moves the two zeros to slots 1 and 2.
        Array.Sort(Updates_for_RTM, 1, NumberOfUpdates_for_RTM)

        i = 1
        ' Each zero is removed by moving in the current last entry and shrinking the count. The
        ' array length never changes, and the zeros collect beyond the count.
        While i <= NumberOfUpdates_for_RTM

            ' Trace: slot 1 is 0, so the largest value, at slot 90, moves in and the count drops
            ' to 89. At i = 2 the value at slot 89 moves in and the count becomes 88. The inner
            ' loop repeats if the moved-in value is itself 0. And evaluates both operands, so slot
            ' i is still read when the count has fallen below i. That read stays in range because
            ' i never exceeds the starting count of 90.
            While Updates_for_RTM(i) = 0 And i <= NumberOfUpdates_for_RTM
                ' Move the last number into this slot, setting the last number to 0
                Updates_for_RTM(i) = Updates_for_RTM(NumberOfUpdates_for_RTM)
                ' Zeroing the old last slot keeps the value that was just moved from also sitting
                ' above the count.
                Updates_for_RTM(NumberOfUpdates_for_RTM) = 0
                NumberOfUpdates_for_RTM -= 1

            End While

            i += 1
        End While

        ' The moves leave the largest values at the front, so a second sort over the reduced
        ' count, 88 here, restores ascending order.
        Array.Sort(Updates_for_RTM, 1, NumberOfUpdates_for_RTM)
    End Sub

    ''' <summary>
    ''' Unlike most other routines, this one never writes slot 0, so that slot keeps whatever
    ''' Beta_Updates already held. The sort fixes the entry order: 974714, written at slot 4, ends
    ''' at slot 16.
    ''' </summary>
    Sub Get_Beta_Updates()

        Beta_Updates(1) = 958644
        Beta_Updates(2) = 958690
        Beta_Updates(3) = 960714
        Beta_Updates(4) = 974714
        Beta_Updates(5) = 961367
        Beta_Updates(6) = 962236
        Beta_Updates(7) = 2448827
        Beta_Updates(8) = 963027
        Beta_Updates(9) = 967062
        Beta_Updates(10) = 975517
        Beta_Updates(11) = 969897
        Beta_Updates(12) = 970858
        Beta_Updates(13) = 971180
        Beta_Updates(14) = 974293
        Beta_Updates(15) = 971961
        Beta_Updates(16) = 972407
        Beta_Updates(17) = 973346
        Beta_Updates(18) = 973540
        NumberOfBeta_updates = 18
        Array.Sort(Beta_Updates, 1, NumberOfBeta_updates)

    End Sub

    ''' <summary>
    ''' These entries are already written in ascending order, so the sort leaves slots 1 to 17 as
    ''' assigned.
    ''' </summary>
    Sub Get_IE8_Updates()

        IE8_Updates(0) = 1
        IE8_Updates(1) = 952730

        IE8_Updates(2) = 2310253
        IE8_Updates(3) = 2475792
        IE8_Updates(4) = 2482017
        IE8_Updates(5) = 2497640
        IE8_Updates(6) = 2510389
        IE8_Updates(7) = 2510531
        IE8_Updates(8) = 2529406
        IE8_Updates(9) = 2530548


        IE8_Updates(10) = 2544521

        IE8_Updates(11) = 2559049

        IE8_Updates(12) = 2569126
        IE8_Updates(13) = 2586448
        IE8_Updates(14) = 2598845

        IE8_Updates(15) = 2618444
        IE8_Updates(16) = 2632503
        IE8_Updates(17) = 2647516
        NumberOfIE8_updates = 17
        Array.Sort(IE8_Updates, 1, NumberOfIE8_updates)

    End Sub
    ''' <summary>
    ''' Six of the eight entries also appear in IE8_Updates. The two arrays are separate, so editing
    ''' one list does not change the other.
    ''' </summary>
    Sub Get_IE9_Updates()

        IE9_Updates(0) = 1
        IE9_Updates(1) = 982861

        IE9_Updates(2) = 2530548

        IE9_Updates(3) = 2559049

        IE9_Updates(4) = 2569126

        IE9_Updates(5) = 2586448

        IE9_Updates(6) = 2618444
        IE9_Updates(7) = 2624899

        IE9_Updates(8) = 2647516
        NumberOfIE9_updates = 8
        Array.Sort(IE9_Updates, 1, NumberOfIE9_updates)

    End Sub
    ''' <summary>
    ''' The sort places 2577917, written at slot 19, at slot 14, just after 2568771. The same number
    ''' also appears in ADLDS_Updates.
    ''' </summary>
    Sub Get_RSAT_Updates()

        RSAT_Updates(0) = 1
        RSAT_Updates(1) = 958830
        RSAT_Updates(2) = 970985
        RSAT_Updates(3) = 2385838
        RSAT_Updates(4) = 2462137
        RSAT_Updates(5) = 2462585
        RSAT_Updates(6) = 2466373
        RSAT_Updates(7) = 2512715
        RSAT_Updates(8) = 2522461
        RSAT_Updates(9) = 2530309


        RSAT_Updates(10) = 2531907


        RSAT_Updates(11) = 2539513
        RSAT_Updates(12) = 2545735
        RSAT_Updates(13) = 2568771
        RSAT_Updates(14) = 2581690
        RSAT_Updates(15) = 2589154

        RSAT_Updates(16) = 2607047

        RSAT_Updates(17) = 2619082

        RSAT_Updates(18) = 2644042

        RSAT_Updates(19) = 2577917

        RSAT_Updates(20) = 2647644
        RSAT_Updates(21) = 2656946

        RSAT_Updates(22) = 2674100


        ' This count must match the last filled index. A smaller value would leave later slots out
        ' of both the sort and the list.
        NumberOfRSAT_updates = 22
        Array.Sort(RSAT_Updates, 1, NumberOfRSAT_updates)

    End Sub
    ''' <summary>
    ''' Slot 1 is assigned the same value twice, so it ends as 975541. Entries 2577917, 2647644 and
    ''' 2656946 are shared with RSAT_Updates.
    ''' </summary>
    Sub Get_ADLDS_Updates()

        ADLDS_Updates(0) = 1

        ADLDS_Updates(1) = 975541


        ADLDS_Updates(1) = 975541
        ADLDS_Updates(2) = 2413670
        ADLDS_Updates(3) = 2458125
        ADLDS_Updates(4) = 2468316
        ADLDS_Updates(5) = 2500682
        ADLDS_Updates(6) = 2526455
        ADLDS_Updates(7) = 2545649
        ADLDS_Updates(8) = 2577917

        ADLDS_Updates(9) = 2580503

        ADLDS_Updates(10) = 2601626

        ADLDS_Updates(11) = 2616886

        ADLDS_Updates(12) = 2621146

        ADLDS_Updates(13) = 2641962

        ADLDS_Updates(14) = 2647644
        ADLDS_Updates(15) = 2656946


        NumberOfADLDS_updates = 15
        Array.Sort(ADLDS_Updates, 1, NumberOfADLDS_updates)

    End Sub
    ''' <summary>
    ''' 2519949 at slot 2 is larger than 2489036 at slot 3, so the sort swaps them. The result is
    ''' 958559, 2489036, 2519949, 2524840, 2652034.
    ''' </summary>
    Sub Get_VPC_Updates()

        VPC_Updates(0) = 1
        VPC_Updates(1) = 958559
        VPC_Updates(2) = 2519949

        VPC_Updates(3) = 2489036
        VPC_Updates(4) = 2524840
        VPC_Updates(5) = 2652034


        NumberOfVPC_updates = 5
        Array.Sort(VPC_Updates, 1, NumberOfVPC_updates)


    End Sub
    ''' <summary>
    ''' These entries are already ascending. The last one, 2607496, also appears in ADFS_Updates.
    ''' </summary>
    Sub Get_WIF_Updates()

        WIF_Updates(0) = 1


        WIF_Updates(1) = 974405
        WIF_Updates(2) = 2159360
        WIF_Updates(3) = 2503351
        WIF_Updates(4) = 2599538
        WIF_Updates(5) = 2607496
        NumberOfWIF_updates = 5
        Array.Sort(WIF_Updates, 1, NumberOfWIF_updates)

    End Sub
    ''' <summary>
    ''' This is the shortest fixed list. The count of 3 limits the sort to slots 1 through 3.
    ''' </summary>
    Sub Get_WUA_Updates()

        WUA_Updates(0) = 1
        WUA_Updates(1) = 949104
        WUA_Updates(2) = 982010
        WUA_Updates(3) = 2607070
        NumberOfWUA_updates = 3
        Array.Sort(WUA_Updates, 1, NumberOfWUA_updates)


    End Sub
    ''' <summary>
    ''' If Foundation_is_Embedded is not True, only slot 0 is set, the count stays 0 and no sort
    ''' runs, so callers see an empty list.
    ''' </summary>
    Sub Get_Embedded_Updates()

        Embedded_Updates(0) = 1
        NumberOfEmbedded_updates = 0

        ' The flag is read only here, so it must hold its final value before this routine runs;
        ' running the routine again after the flag changes to False does not clear slots 1 to 11.
        If Foundation_is_Embedded = True Then
            Embedded_Updates(1) = 2539566
            Embedded_Updates(2) = 2570814
            Embedded_Updates(3) = 2573437
            Embedded_Updates(4) = 2573449
            Embedded_Updates(5) = 2607560
            Embedded_Updates(6) = 2637530
            Embedded_Updates(7) = 2645895
            Embedded_Updates(8) = 2649672
            Embedded_Updates(9) = 2663820


            Embedded_Updates(10) = 2664186


            ' 2483177 is smaller than every other entry, so the sort moves it from slot 11 to slot
            ' 1.
            Embedded_Updates(11) = 2483177

            ' 11 is the highest index filled above.
            NumberOfEmbedded_updates = 11
            Array.Sort(Embedded_Updates, 1, NumberOfEmbedded_updates)
        End If

    End Sub
    ''' <summary>
    ''' Fills entries that pair a number (kb) with a name string from the constants above. No sort
    ''' runs, so each kb stays beside the name set at the same index, and the list keeps assignment
    ''' order; for example 947821 stays at slot 8 after 976002.
    ''' </summary>
    Sub Get_Other_Addition_Updates()

        Other_Addition_Updates(0).kb = 1


        Other_Addition_Updates(1).kb = 917607


        Other_Addition_Updates(2).kb = 943790
        Other_Addition_Updates(3).kb = 969168
        Other_Addition_Updates(4).kb = 971033
        Other_Addition_Updates(5).kb = 974150

        Other_Addition_Updates(6).kb = 974674
        Other_Addition_Updates(7).kb = 976002
        Other_Addition_Updates(8).kb = 947821

        Other_Addition_Updates(9).kb = 2506143


        Other_Addition_Updates(10).kb = 2646060
        ' Names are assigned in a second pass by index, so inserting an entry means shifting both
        ' the kb and the name assignments to keep the pairs aligned.
        Other_Addition_Updates(1).name = WinHelp
        Other_Addition_Updates(2).name = Fmapi
        Other_Addition_Updates(3).name = MSAgent
        Other_Addition_Updates(4).name = WindowsActivation
        Other_Addition_Updates(5).name = NTBackup
        ' Slots 5 and 6 both get NTBackup, so a match on this name can correspond to two numbers,
        ' 974150 and 974674.
        Other_Addition_Updates(6).name = NTBackup
        Other_Addition_Updates(7).name = BrowserChoice

        Other_Addition_Updates(8).name = SystemReadiness


        Other_Addition_Updates(9).name = WinMan

        Other_Addition_Updates(10).name = AMDCoreParking

        ' 10 is the highest index filled above.
        NumberOfOther_Addition_updates = 10

    End Sub
    ''' <summary>
    ''' 2639032 at slot 19 is below 2648385 at slot 18, so the sort swaps them. All other entries
    ''' are already in order.
    ''' </summary>
    Sub Get_Cluster_Updates()

        Cluster_Updates(0) = 1

        Cluster_Updates(1) = 2494016
        Cluster_Updates(2) = 2494162
        Cluster_Updates(3) = 2496034
        Cluster_Updates(4) = 2520235
        Cluster_Updates(5) = 2547363
        Cluster_Updates(6) = 2549448
        Cluster_Updates(7) = 2549472
        Cluster_Updates(8) = 2550886
        Cluster_Updates(9) = 2550894


        Cluster_Updates(10) = 2552040

        Cluster_Updates(11) = 2575625

        Cluster_Updates(12) = 2578113
        Cluster_Updates(13) = 2579052
        Cluster_Updates(14) = 2580360
        Cluster_Updates(15) = 2606025
        Cluster_Updates(16) = 2616514
        Cluster_Updates(17) = 2637197
        Cluster_Updates(18) = 2648385
        Cluster_Updates(19) = 2639032
        Cluster_Updates(20) = 2652013
        Cluster_Updates(21) = 2673129

        Cluster_Updates(22) = 2674551

        NumberOfCluster_updates = 22
        Array.Sort(Cluster_Updates, 1, NumberOfCluster_updates)

    End Sub

    ''' <summary>
    ''' 970985 at slot 2 is also in RSAT_Updates. The four entries are written in ascending order
    ''' already.
    ''' </summary>
    Sub Get_MediaServer_Updates()

        MediaServer_Updates(0) = 1

        MediaServer_Updates(1) = 963697
        MediaServer_Updates(2) = 970985


        MediaServer_Updates(3) = 2548133


        MediaServer_Updates(4) = 2556230

        NumberOfMediaServer_updates = 4
        Array.Sort(MediaServer_Updates, 1, NumberOfMediaServer_updates)

    End Sub
    ''' <summary>
    ''' Both entries are shared with other lists: 2519946 also appears in Driver_Updates and
    ''' VMdriver_Updates.
    ''' </summary>
    Sub Get_remoteFx_Updates()

        remoteFX_Updates(0) = 1

        remoteFX_Updates(1) = 2519946
        remoteFX_Updates(2) = 2523676

        NumberOfremoteFX_updates = 2
        Array.Sort(remoteFX_Updates, 1, NumberOfremoteFX_updates)

    End Sub
    ''' <summary>
    ''' Slot 0 is set to 1 like the other lists, and the seven entries are written in ascending
    ''' order.
    ''' </summary>
    Sub Get_wmp_Network_sharing_Updates()


        wmp_Network_sharing_Updates(0) = 1

        wmp_Network_sharing_Updates(1) = 2506628
        wmp_Network_sharing_Updates(2) = 2537203
        wmp_Network_sharing_Updates(3) = 2546868
        wmp_Network_sharing_Updates(4) = 2554231
        wmp_Network_sharing_Updates(5) = 2579686

        wmp_Network_sharing_Updates(6) = 2619260
        wmp_Network_sharing_Updates(7) = 2619339


        NumberOfwmp_Network_sharing_updates = 7
        Array.Sort(wmp_Network_sharing_Updates, 1, NumberOfwmp_Network_sharing_updates)

    End Sub
    ''' <summary>
    ''' 2587660, written at slot 13, belongs between 2586470 and 2608694, so the sort moves it to
    ''' slot 11. 2636573 then ends at slot 13.
    ''' </summary>
    Sub Get_HyperV_Updates()

        HyperV_Updates(0) = 1
        HyperV_Updates(1) = 2263829
        HyperV_Updates(2) = 2496089
        HyperV_Updates(3) = 2517329
        HyperV_Updates(4) = 2521348
        HyperV_Updates(5) = 2525835
        HyperV_Updates(6) = 2526776
        HyperV_Updates(7) = 2547551

        HyperV_Updates(8) = 2550569
        HyperV_Updates(9) = 2568088

        HyperV_Updates(10) = 2586470


        HyperV_Updates(11) = 2608694


        HyperV_Updates(12) = 2636573

        HyperV_Updates(13) = 2587660

        HyperV_Updates(14) = 2661530

        HyperV_Updates(15) = 2666703

        NumberOfHyperV_updates = 15
        Array.Sort(HyperV_Updates, 1, NumberOfHyperV_updates)


    End Sub

    ''' <summary>
    ''' All 23 entries are written in ascending order, so the sort does not change their positions.
    ''' </summary>
    Sub Get_IIS_Updates()

        IIS_Updates(0) = 1

        IIS_Updates(1) = 2428216

        IIS_Updates(2) = 2467528
        IIS_Updates(3) = 2489256
        IIS_Updates(4) = 2503820
        IIS_Updates(5) = 2519454
        IIS_Updates(6) = 2520513
        IIS_Updates(7) = 2522807
        IIS_Updates(8) = 2550766
        IIS_Updates(9) = 2551090

        IIS_Updates(10) = 2551687


        IIS_Updates(11) = 2560289


        IIS_Updates(12) = 2566314
        IIS_Updates(13) = 2581719
        IIS_Updates(14) = 2587894
        IIS_Updates(15) = 2593591

        IIS_Updates(16) = 2594586

        IIS_Updates(17) = 2597665
        IIS_Updates(18) = 2618752
        IIS_Updates(19) = 2618982
        IIS_Updates(20) = 2646735
        IIS_Updates(21) = 2646886
        IIS_Updates(22) = 2672277

        IIS_Updates(23) = 2682616

        NumberOfIIS_updates = 23
        Array.Sort(IIS_Updates, 1, NumberOfIIS_updates)

    End Sub
    ''' <summary>
    ''' 2607496 is shared with WIF_Updates. Each array keeps its own copy of the value.
    ''' </summary>
    Sub Get_ADFS_Updates()

        ADFS_Updates(0) = 1


        ADFS_Updates(1) = 974408


        ADFS_Updates(2) = 2582103
        ADFS_Updates(3) = 2590030


        ADFS_Updates(4) = 2607496
        NumberOfADFS_updates = 4
        Array.Sort(ADFS_Updates, 1, NumberOfADFS_updates)


    End Sub

    ''' <summary>
    ''' Each entry sets kb and name together. No sort runs, so entries stay in written order, which
    ''' here is already ascending by kb.
    ''' </summary>
    Sub Get_BPA_Updates()

        BPA_Updates(0).kb = 1

        BPA_Updates(1).kb = 977236
        BPA_Updates(1).name = "BPA for Dynamic Host Configuration Protocol (DHCP) server"
        BPA_Updates(2).kb = 977238
        BPA_Updates(2).name = "BPA for Hyper-V"
        BPA_Updates(3).kb = 977239
        BPA_Updates(3).name = "BPA for Network Policy and Access Services (NPAS)"
        BPA_Updates(4).kb = 979734
        BPA_Updates(4).name = "BPA for Remote Desktop Services (RDS) (update)"
        BPA_Updates(5).kb = 980360
        BPA_Updates(5).name = "BPA for Active Directory Domain Services (AD DS) (update)"
        BPA_Updates(6).kb = 981111
        BPA_Updates(6).name = "BPA for File Services"
        BPA_Updates(7).kb = 981390
        BPA_Updates(7).name = "BPA for Windows Server Update Services (WSUS)"
        BPA_Updates(8).kb = 981391
        BPA_Updates(8).name = "BPA for Active Directory Rights Management Service (ADRMS)"
        BPA_Updates(9).kb = 981392
        BPA_Updates(9).name = "BPA for Application Server"


        BPA_Updates(10).kb = 2386667
        BPA_Updates(10).name = "BPA for Application Server (update)"


        BPA_Updates(11).kb = 2485986
        BPA_Updates(11).name = "BPA for Hyper-V (update)"

        ' 11 is the highest index filled above.
        NumberOfBPA_updates = 11
    End Sub
    ''' <summary>
    ''' This is the largest list, with 68 entries. Several numbers also occur in other lists, for
    ''' example 2525835 and 2636573 in HyperV_Updates and VMdriver_Updates, and 2524840 in
    ''' VPC_Updates.
    ''' </summary>
    Sub Get_Driver_Updates()

        Driver_Updates(0) = 1


        Driver_Updates(1) = 969744
        Driver_Updates(2) = 981156
        Driver_Updates(3) = 982018


        Driver_Updates(4) = 2277122
        Driver_Updates(5) = 2277904
        Driver_Updates(6) = 2319435
        Driver_Updates(7) = 2394535
        Driver_Updates(8) = 2401886
        Driver_Updates(9) = 2406705


        Driver_Updates(10) = 2416007


        Driver_Updates(11) = 2439181


        Driver_Updates(12) = 2459268


        Driver_Updates(13) = 2460912
        Driver_Updates(14) = 2460971
        Driver_Updates(15) = 2462317


        Driver_Updates(16) = 2470949
        Driver_Updates(17) = 2477042
        Driver_Updates(18) = 2484031
        Driver_Updates(19) = 2489036
        Driver_Updates(20) = 2489740
        Driver_Updates(21) = 2490742

        Driver_Updates(22) = 2494816
        Driver_Updates(23) = 2496290
        Driver_Updates(24) = 2505454
        Driver_Updates(25) = 2508054
        Driver_Updates(26) = 2509318
        Driver_Updates(27) = 2510190
        Driver_Updates(28) = 2511962
        Driver_Updates(29) = 2519922
        Driver_Updates(30) = 2519946
        Driver_Updates(31) = 2521624
        Driver_Updates(32) = 2522766
        Driver_Updates(33) = 2524249
        Driver_Updates(34) = 2524840


        Driver_Updates(35) = 2525835
        Driver_Updates(36) = 2526967
        Driver_Updates(37) = 2528984
        Driver_Updates(38) = 2529073


        Driver_Updates(39) = 2532531


        Driver_Updates(40) = 2536875
        Driver_Updates(41) = 2548124
        Driver_Updates(42) = 2549567
        Driver_Updates(43) = 2550978
        Driver_Updates(44) = 2581464


        Driver_Updates(45) = 2584475
        Driver_Updates(46) = 2589986
        Driver_Updates(47) = 2591462
        Driver_Updates(48) = 2599521
        Driver_Updates(49) = 2601456
        Driver_Updates(50) = 2614122
        Driver_Updates(51) = 2614956
        Driver_Updates(52) = 2615763
        Driver_Updates(53) = 2618535

        Driver_Updates(54) = 2619331
        Driver_Updates(55) = 2619836


        Driver_Updates(56) = 2621491
        Driver_Updates(57) = 2627052

        Driver_Updates(58) = 2632149
        Driver_Updates(59) = 2632472
        Driver_Updates(60) = 2636573
        Driver_Updates(61) = 2637924
        Driver_Updates(62) = 2640459
        Driver_Updates(63) = 2647878
        Driver_Updates(64) = 2661794
        Driver_Updates(65) = 2662288

        Driver_Updates(66) = 2662585
        Driver_Updates(67) = 2673977

        Driver_Updates(68) = 2674913
        ' Raising this count must go with adding the matching slot; otherwise the new slot is left
        ' outside both the sort and the list.
        NumberOfDriver_updates = 68
        Array.Sort(Driver_Updates, 1, NumberOfDriver_updates)

    End Sub
    ''' <summary>
    ''' Slots 8 and 9 hold values smaller than most earlier ones. After sorting, 2462576 is at slot
    ''' 1, 2485529 at slot 2 and 2485543 at slot 3.
    ''' </summary>
    Sub Get_NFS_Updates()

        NFS_Updates(0) = 1
        NFS_Updates(1) = 2485529
        NFS_Updates(2) = 2532159
        NFS_Updates(3) = 2554414
        NFS_Updates(4) = 2563953
        NFS_Updates(5) = 2580164

        NFS_Updates(6) = 2626968
        NFS_Updates(7) = 2649107


        NFS_Updates(8) = 2485543


        NFS_Updates(9) = 2462576


        NFS_Updates(10) = 2662672


        NFS_Updates(11) = 2675625

        NumberOfNFS_updates = 11
        Array.Sort(NFS_Updates, 1, NumberOfNFS_updates)


    End Sub
    ''' <summary>
    ''' The five entries are written in ascending order, and the count of 5 limits the sort.
    ''' </summary>
    Sub Get_MSMQ_Updates()

        MSMQ_Updates(0) = 1
        MSMQ_Updates(1) = 2491890
        MSMQ_Updates(2) = 2495655
        MSMQ_Updates(3) = 2554746
        MSMQ_Updates(4) = 2566230
        MSMQ_Updates(5) = 2665875


        NumberOfMSMQ_updates = 5
        Array.Sort(MSMQ_Updates, 1, NumberOfMSMQ_updates)

    End Sub
    ''' <summary>
    ''' This list has two ascending entries and sets slot 0 to 1 like the others.
    ''' </summary>
    Sub Get_SNMP_Updates()

        SNMP_Updates(0) = 1
        SNMP_Updates(1) = 2555958
        SNMP_Updates(2) = 2655244


        NumberOfSNMP_updates = 2
        Array.Sort(SNMP_Updates, 1, NumberOfSNMP_updates)

    End Sub
    ''' <summary>
    ''' 2360829, written at slot 3, is the smallest entry, so the sort moves it to slot 1.
    ''' </summary>
    Sub Get_SUA_Updates()

        SUA_Updates(0) = 1


        SUA_Updates(1) = 2639164
        SUA_Updates(2) = 2640130

        SUA_Updates(3) = 2360829
        NumberOfSUA_updates = 3
        Array.Sort(SUA_Updates, 1, NumberOfSUA_updates)

    End Sub
    Sub Get_GroupP_Updates()

        GroupP_Updates(0) = 1
        GroupP_Updates(1) = 981704
        GroupP_Updates(2) = 2460922
        GroupP_Updates(3) = 2489291
        GroupP_Updates(4) = 2514376
        GroupP_Updates(5) = 2526870

        GroupP_Updates(6) = 2537556

        GroupP_Updates(7) = 2550944
        GroupP_Updates(8) = 2551503
        GroupP_Updates(9) = 2553771


        GroupP_Updates(10) = 2561285


        GroupP_Updates(11) = 2581608

        GroupP_Updates(12) = 2603262

        GroupP_Updates(13) = 2622802
        GroupP_Updates(14) = 2642947

        GroupP_Updates(15) = 2653810

        GroupP_Updates(16) = 2675275

        ' The count is 16, matching the last filled slot. The entries are already ascending, so
        ' the sort that follows leaves them in place.
        NumberOfGroupP_updates = 16

        Array.Sort(GroupP_Updates, 1, NumberOfGroupP_updates)

    End Sub
    ''' <summary>
    ''' All five entries also appear in Driver_Updates, and 2525835 and 2636573 also appear in
    ''' HyperV_Updates.
    ''' </summary>
    Sub Get_VMdriver_Updates()

        VMdriver_Updates(0) = 1

        VMdriver_Updates(1) = 2489036
        VMdriver_Updates(2) = 2519946
        VMdriver_Updates(3) = 2524840


        VMdriver_Updates(4) = 2525835

        VMdriver_Updates(5) = 2636573
        NumberOfVMdriver_updates = 5

        Array.Sort(VMdriver_Updates, 1, NumberOfVMdriver_updates)

    End Sub
End Module

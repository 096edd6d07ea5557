Partial Module MainProgram

    '####################################################################################################################################################################################################################################
    'Procedures
    '####################################################################################################################################################################################################################################

#Region "Procedures"

    'Links füllen
    Sub Get_Update_Links()

        ' Fills the global table Update_Link(1 To AnzUpdateLinks) with the known hotfixes and
        ' leaves it sorted ascending by Nr. Foundation_is_x86, Foundation_is_Server and
        ' IE9_is_installed must be set before the call, because they decide which entries are
        ' added. VB names ignore case, so K and k are the same variable, and every loop below
        ' reuses it.
        Dim J As Integer
        ' J drives the outer merge loop. K (the same variable as k) is reused by the reset loop,
        ' the inner merge loop and the three copy loops. The only nesting is K inside J, so no
        ' loop changes the counter of another loop.
        Dim k As Integer


        ' Override records applied to table entries with the same Nr. An entry with a URL replaces
        ' the whole table record. An entry with only cab set just flags the table record. Index 0
        ' is never used and the array ends at 10, so more than ten overrides need a larger
        ' declaration.
        Dim Add_links(10) As Update_links
        ' Bounds only the inner merge loop. The sort and copy steps below use AnzUpdateLinks
        ' instead, so the overrides never change how many records the table ends with.
        Dim Anz_Add_Links As Integer
        ' Sort keys and their original 1-based table positions, built once the final count is
        ' known.
        Dim New_Add_links() As long
        ' Held as Long but used directly as an index into Update_Link when the sorted records are
        ' copied out. Every value must therefore lie in 1 To AnzUpdateLinks, and the fill loop
        ' below writes exactly 1 through AnzUpdateLinks.
        Dim New_Pos_Add_links() As long

        ' Receives the records in sorted order while Update_Link is being re-dimensioned. Its
        ' bounds of 0 To AnzUpdateLinks match the final Update_Link, so sorted record k sits at
        ' the same index in both arrays and the last loop can copy index for index.
        Dim Temp_Update_Link() As Update_links

        'Add-Links ================================================================
        Add_links(1).Nr = 947821
        ' Table slot 3 holds 947821 with no category. After the merge its x64 and x86 fields carry
        ' these two links instead of being empty. This override never sets cab, so the merged
        ' record has cab = False.
        Add_links(1).x64 = "http://download.microsoft.com/download/4/7/B/47B0AC80-4CC3-40B0-B68E-8A6148D20804/Windows6.1-KB947821-v20-x64.msu"
        Add_links(1).x86 = "http://download.microsoft.com/download/4/7/A/47A0F7B9-1F0F-41B0-AA42-00FD16337268/Windows6.1-KB947821-v20-x86.msu"

        Add_links(2).Nr = 958830
        ' Both links share one download folder and differ only in the architecture part of the
        ' file name. Table slot 7 holds 958830 with no category, so it takes both links during the
        ' merge.
        Add_links(2).x64 = "http://download.microsoft.com/download/4/F/7/4F71806A-1C56-4EF2-9B4F-9870C4CFD2EE/Windows6.1-KB958830-x64-RefreshPkg.msu"
        Add_links(2).x86 = "http://download.microsoft.com/download/4/F/7/4F71806A-1C56-4EF2-9B4F-9870C4CFD2EE/Windows6.1-KB958830-x86-RefreshPkg.msu"

        Add_links(3).Nr = 968211
        ' Applied to table slot 9 in the same way: the bare 968211 record is replaced by this one,
        ' which carries both links.
        Add_links(3).x64 = "http://download.microsoft.com/download/B/9/B/B9BED058-8669-490E-BA61-D502E4E8BEB1/Windows6.1-KB968211-x64-RefreshPkg.msu"
        Add_links(3).x86 = "http://download.microsoft.com/download/B/9/B/B9BED058-8669-490E-BA61-D502E4E8BEB1/Windows6.1-KB968211-x86-RefreshPkg.msu"

        Add_links(4).Nr = 968212
        ' Applied to table slot 10, right after 968211. Each override is matched on its own Nr, so
        ' two neighbouring table records need two separate Add_links entries.
        Add_links(4).x64 = "http://download.microsoft.com/download/1/8/5/1851F93B-0C04-4A94-9797-C3DCE84375C6/Windows6.1-KB968212-x64-RefreshPkg.msu"
        Add_links(4).x86 = "http://download.microsoft.com/download/1/8/5/1851F93B-0C04-4A94-9797-C3DCE84375C6/Windows6.1-KB968212-x86-RefreshPkg.msu"

        ' Cab-only overrides set no URL, so the merge keeps the table's category string and only
        ' sets cab. For example, 2630429 keeps "Server/small server/SBS" and gains cab = True.
        Add_links(5).Nr = 2630429
        Add_links(5).cab = True

        Add_links(6).Nr = 2630434
        ' Matches table slot 313. Its x64 category "Server/small server/WHS" and its empty x86
        ' field survive the merge, and only cab changes to True.
        Add_links(6).cab = True

        Add_links(7).Nr = 2630436
        ' Matches table slot 314 in the same way: it keeps "Server/small server/WSS" and gains cab
        ' = True. Add_links slots 8 To 10 keep their default values and are never compared.
        Add_links(7).cab = True

        ' Must equal the last filled Add_links index. The merge reads only 1 To Anz_Add_Links, so
        ' anything above it is ignored.
        Anz_Add_Links = 7
        '==========================================================================

        For K = 0 To UBound(Update_Link)
            ' Clears every slot before refilling. Most entries set only Nr and some set only x64
            ' or x86, so values left over from earlier contents would otherwise survive. A second
            ' call finds the array cut to the table's size by the ReDim at the end, so only the
            ' slots it holds are cleared.
            Update_Link(K).Nr = 0
            ' Empty strings, not Nothing, are written here. A record with no category therefore
            ' leaves the sub with "" in that field, unless an override replaces the whole record.
            Update_Link(K).x86 = ""
            Update_Link(K).x64 = ""
            Update_Link(K).cab = False
        Next


        ' Index 0 lies outside the 1 To AnzUpdateLinks range that the merge and sort use. The
        ' final ReDim at the end resets it to a default record.
        Update_Link(0).Nr = 1
        ' Slots 1 To 452 are written in ascending KB order with no gaps. The sort therefore keeps
        ' these records in their relative order and only moves the appended records in between
        ' them. For example, 917607 lands right after this 912706. A new table entry must take the
        ' next free literal index and raise the count set after the table.
        Update_Link(1).Nr = 912706
        Update_Link(1).x64 = "Client and Server"
        ' Many entries give x64 a "Client and Server" path and x86 the matching "Client" path. The
        ' code keeps the two as independent strings and never derives one from the other.
        Update_Link(1).x86 = "Client"
        Update_Link(2).Nr = 943790
        Update_Link(2).x64 = "Client and Server/Additions"
        Update_Link(2).x86 = "Client/Additions"
        ' No category is set here. Override 1 supplies both fields with download links during the
        ' merge, so this slot ends up holding URLs rather than a category path.
        Update_Link(3).Nr = 947821

        Update_Link(4).Nr = 949843
        Update_Link(5).Nr = 951422
        Update_Link(6).Nr = 958559
        Update_Link(6).x64 = "Client/VPC"
        Update_Link(6).x86 = "Client/VPC"
        ' A bare entry. Add_links(2) replaces it during the merge, so both fields end up holding
        ' links.
        Update_Link(7).Nr = 958830


        Update_Link(8).Nr = 963697
        ' Only x64 is set, so the x86 field keeps the "" written by the reset loop. The same holds
        ' for each later entry that sets only x64.
        Update_Link(8).x64 = "Server/media server"

        Update_Link(9).Nr = 968211
        Update_Link(10).Nr = 968212
        Update_Link(11).Nr = 969168
        Update_Link(11).x64 = "Client and Server/Additions"
        Update_Link(11).x86 = "Client/Additions"
        Update_Link(12).Nr = 970985
        Update_Link(12).x64 = "Client and Server/server or RSAT"
        Update_Link(12).x86 = "Client/RSAT"
        Update_Link(13).Nr = 971033
        Update_Link(13).x64 = "Client and Server/Additions"
        Update_Link(13).x86 = "Client/Additions"
        Update_Link(14).Nr = 973688
        ' The category text is stored exactly as given, including the part in parentheses. Nothing
        ' in this sub parses or checks these strings.
        Update_Link(14).x64 = "Client and Server/Additions (NON .msu)"
        Update_Link(14).x86 = "Client/Additions (NON .msu)"
        ' The appended 974405 and, on server, 974408 are sorted in right after this record. On x64
        ' server the records that follow it become 974405, 974408 and then 974674.
        Update_Link(15).Nr = 974150
        Update_Link(15).x64 = "Client and Server/Additions"
        Update_Link(15).x86 = "Client/Additions"
        Update_Link(16).Nr = 974674
        Update_Link(16).x64 = "Client and Server/Additions"
        Update_Link(16).x86 = "Client/Additions"
        Update_Link(17).Nr = 975410
        Update_Link(18).Nr = 975541
        Update_Link(18).x64 = "Client and Server/AD LDS"
        Update_Link(18).x86 = "Client/AD LDS"
        Update_Link(19).Nr = 976002
        Update_Link(19).x64 = "Client and Server/Additions"
        Update_Link(19).x86 = "Client/Additions"
        Update_Link(20).Nr = 976042
        Update_Link(21).Nr = 976373
        Update_Link(22).Nr = 976932

        Update_Link(23).Nr = 977236
        Update_Link(23).x64 = "Server/BPA"
        Update_Link(24).Nr = 977238
        Update_Link(24).x64 = "Server/BPA"
        Update_Link(25).Nr = 977239
        Update_Link(25).x64 = "Server/BPA"
        Update_Link(26).Nr = 979734
        Update_Link(26).x64 = "Server/BPA"
        Update_Link(27).Nr = 980360
        Update_Link(27).x64 = "Server/BPA"

        Update_Link(28).Nr = 981070
        Update_Link(29).Nr = 981111
        Update_Link(29).x64 = "Server/BPA"
        Update_Link(30).Nr = 981390
        Update_Link(30).x64 = "Server/BPA"
        Update_Link(31).Nr = 981391
        Update_Link(31).x64 = "Server/BPA"
        Update_Link(32).Nr = 981392
        Update_Link(32).x64 = "Server/BPA"
        Update_Link(33).Nr = 982018
        Update_Link(34).Nr = 982559

        Update_Link(35).Nr = 982861
        Update_Link(35).x64 = "Client and Server/IE9"
        Update_Link(35).x86 = "Client/IE9"

        Update_Link(36).Nr = 999158
        Update_Link(37).Nr = 999159
        Update_Link(38).Nr = 2023591
        Update_Link(38).x64 = "Client and Server/DVD"
        Update_Link(38).x86 = "Client/DVD"
        Update_Link(39).Nr = 2029058
        Update_Link(39).x64 = "Server"
        Update_Link(40).Nr = 2121690
        Update_Link(40).x64 = "Server"
        Update_Link(41).Nr = 2276594
        Update_Link(42).Nr = 2385596
        Update_Link(42).x64 = "Server/BPA"
        Update_Link(43).Nr = 2385838
        Update_Link(43).x64 = "Client and Server/server or RSAT"
        Update_Link(43).x86 = "Client/RSAT"
        Update_Link(44).Nr = 2386667
        Update_Link(44).x64 = "Server/BPA"
        Update_Link(45).Nr = 2390772
        Update_Link(46).Nr = 2394535
        Update_Link(47).Nr = 2401553
        Update_Link(48).Nr = 2411938
        Update_Link(49).Nr = 2417168
        Update_Link(50).Nr = 2427341
        Update_Link(51).Nr = 2427997
        Update_Link(52).Nr = 2431799
        Update_Link(53).Nr = 2443643
        Update_Link(54).Nr = 2445324
        Update_Link(54).x64 = "Server"
        Update_Link(55).Nr = 2446607
        Update_Link(56).Nr = 2446710
        Update_Link(56).x64 = "Client and Server/Keep"
        Update_Link(56).x86 = "Client/Keep"
        Update_Link(57).Nr = 2456741
        Update_Link(58).Nr = 2457458
        Update_Link(59).Nr = 2459530
        Update_Link(60).Nr = 2460765
        Update_Link(61).Nr = 2460767
        Update_Link(62).Nr = 2460971
        Update_Link(63).Nr = 2461249
        Update_Link(64).Nr = 2461631
        Update_Link(65).Nr = 2462137
        Update_Link(65).x64 = "Client and Server/server or RSAT"
        Update_Link(65).x86 = "Client/RSAT"
        Update_Link(66).Nr = 2462182
        Update_Link(67).Nr = 2462585
        Update_Link(67).x64 = "Client and Server/server or RSAT"
        Update_Link(67).x86 = "Client/RSAT"
        Update_Link(68).Nr = 2465285
        Update_Link(69).Nr = 2466048
        Update_Link(70).Nr = 2466373
        Update_Link(70).x64 = "Client and Server/server or RSAT"
        Update_Link(70).x86 = "Client/RSAT"
        Update_Link(71).Nr = 2466493
        Update_Link(72).Nr = 2467167
        Update_Link(73).Nr = 2472264
        Update_Link(74).Nr = 2475491
        Update_Link(75).Nr = 2477042
        Update_Link(76).Nr = 2477932

        Update_Link(77).Nr = 2478662
        Update_Link(77).x64 = "Client and Server/Keep"
        Update_Link(77).x86 = "Client/Keep"

        Update_Link(78).Nr = 2479943
        Update_Link(79).Nr = 2480641
        Update_Link(80).Nr = 2480994
        Update_Link(81).Nr = 2481614
        Update_Link(82).Nr = 2483139
        Update_Link(83).Nr = 2483564

        Update_Link(84).Nr = 2485986
        Update_Link(84).x64 = "Server/BPA"

        Update_Link(85).Nr = 2486635
        Update_Link(86).Nr = 2486644
        Update_Link(87).Nr = 2487292
        Update_Link(88).Nr = 2490728
        Update_Link(89).Nr = 2491809
        Update_Link(90).Nr = 2492386
        Update_Link(91).Nr = 2492755
        Update_Link(92).Nr = 2493006
        Update_Link(93).Nr = 2493989
        Update_Link(94).Nr = 2494427
        Update_Link(95).Nr = 2495074
        Update_Link(96).Nr = 2495313
        Update_Link(97).Nr = 2495786

        Update_Link(98).Nr = 2495879
        Update_Link(98).x64 = "Client and Server/DVD"
        Update_Link(98).x86 = "Client/DVD"

        Update_Link(99).Nr = 2496290
        Update_Link(100).Nr = 2496744
        Update_Link(101).Nr = 2496820
        Update_Link(102).Nr = 2496898
        Update_Link(103).Nr = 2502789
        Update_Link(104).Nr = 2503784
        Update_Link(105).Nr = 2506014

        Update_Link(106).Nr = 2506143
        Update_Link(106).x64 = "Client and Server/Additions"
        Update_Link(106).x86 = "Client/Additions"

        Update_Link(107).Nr = 2506628
        Update_Link(107).x64 = "Client/WMPNetShare MediaCenter"
        Update_Link(107).x86 = "Client/WMPNetShare MediaCenter"
        Update_Link(108).Nr = 2506928
        Update_Link(109).Nr = 2508120
        Update_Link(110).Nr = 2509318

        Update_Link(111).Nr = 2510531
        Update_Link(111).x64 = "Client and Server/IE8"
        Update_Link(111).x86 = "Client/IE8"

        Update_Link(112).Nr = 2510636
        Update_Link(113).Nr = 2511455
        Update_Link(114).Nr = 2512352

        Update_Link(115).Nr = 2512715
        Update_Link(115).x64 = "Client and Server/server or RSAT"
        Update_Link(115).x86 = "Client/RSAT"

        Update_Link(116).Nr = 2512723
        Update_Link(116).x64 = "Server"

        Update_Link(117).Nr = 2514307
        Update_Link(118).Nr = 2514642
        Update_Link(119).Nr = 2516889
        Update_Link(120).Nr = 2517669
        Update_Link(120).x64 = "Server"
        Update_Link(121).Nr = 2518869
        Update_Link(122).Nr = 2519400

        Update_Link(123).Nr = 2519454
        Update_Link(123).x64 = "Client and Server/IIS"
        Update_Link(123).x86 = "Client/IIS"

        Update_Link(124).Nr = 2519646
        Update_Link(125).Nr = 2519735
        Update_Link(126).Nr = 2519922
        Update_Link(127).Nr = 2519944

        Update_Link(128).Nr = 2519946
        Update_Link(128).x64 = "Client and Server/VMdriver"
        Update_Link(128).x86 = "Client/VMdriver"

        Update_Link(129).Nr = 2520155
        Update_Link(130).Nr = 2520487

        Update_Link(131).Nr = 2520513
        Update_Link(131).x64 = "Client and Server/IIS"
        Update_Link(131).x86 = "Client/IIS"

        Update_Link(132).Nr = 2521168
        Update_Link(132).x64 = "Client and Server/DVD"
        Update_Link(132).x86 = "Client/DVD"
        Update_Link(133).Nr = 2521416
        Update_Link(134).Nr = 2521624
        Update_Link(135).Nr = 2521923

        Update_Link(136).Nr = 2523676
        Update_Link(136).x64 = "Server/remoteFX"

        Update_Link(137).Nr = 2524478
        Update_Link(137).x64 = "Client and Server"
        Update_Link(137).x86 = "Client"

        Update_Link(138).Nr = 2524840
        Update_Link(138).x64 = "Client/VMdriver"
        Update_Link(138).x86 = "Client/VMdriver"

        Update_Link(139).Nr = 2524977

        Update_Link(140).Nr = 2525084
        Update_Link(140).x64 = "Client and Server/DVD"
        Update_Link(140).x86 = "Client/DVD"

        Update_Link(141).Nr = 2525608
        Update_Link(141).x64 = "Server"

        Update_Link(142).Nr = 2525835
        ' Only x64 gets a category here, even though the path starts with "Client and Server".
        ' Most entries with such a path also set a matching "Client" x86 path, but this record
        ' leaves x86 empty.
        Update_Link(142).x64 = "Client and Server/VMdriver"

        Update_Link(143).Nr = 2526629

        Update_Link(144).Nr = 2527626
        Update_Link(144).x64 = "Server/small server/SBS"

        Update_Link(145).Nr = 2529781
        Update_Link(146).Nr = 2529825

        Update_Link(147).Nr = 2531907
        Update_Link(147).x64 = "Client and Server/server or RSAT"
        Update_Link(147).x86 = "Client/RSAT"

        Update_Link(148).Nr = 2532531

        Update_Link(149).Nr = 2533552
        Update_Link(149).x64 = "Client and Server/not integratable"
        Update_Link(149).x86 = "Client/not integratable"

        Update_Link(150).Nr = 2535158
        Update_Link(151).Nr = 2536275
        Update_Link(152).Nr = 2536840
        Update_Link(153).Nr = 2537203
        Update_Link(153).x64 = "Client/WMPNetShare MediaCenter"
        Update_Link(153).x86 = "Client/WMPNetShare MediaCenter"
        Update_Link(154).Nr = 2537549

        Update_Link(155).Nr = 2537556
        Update_Link(155).x64 = "Client and Server/GroupPolicy"
        Update_Link(155).x86 = "Client/GroupPolicy"

        Update_Link(156).Nr = 2538047

        Update_Link(157).Nr = 2539513
        Update_Link(157).x64 = "Client and Server/server or RSAT"
        Update_Link(157).x86 = "Client/RSAT"

        Update_Link(158).Nr = 2539566
        Update_Link(158).x64 = "Client/embedded"
        Update_Link(158).x86 = "Client/embedded"

        Update_Link(159).Nr = 2540175
        Update_Link(160).Nr = 2541014
        Update_Link(161).Nr = 2542200

        Update_Link(162).Nr = 2544521
        Update_Link(162).x64 = "Client and Server/IE8"
        Update_Link(162).x86 = "Client/IE8"

        Update_Link(163).Nr = 2545479
        Update_Link(164).Nr = 2545561

        Update_Link(165).Nr = 2545698
        Update_Link(165).x64 = "Client and Server"
        Update_Link(165).x86 = "Client"

        Update_Link(166).Nr = 2545735
        Update_Link(166).x64 = "Client and Server/server or RSAT"
        Update_Link(166).x86 = "Client/RSAT"

        Update_Link(167).Nr = 2545833
        Update_Link(168).Nr = 2546548

        Update_Link(169).Nr = 2546868
        Update_Link(169).x64 = "Client/WMPNetShare MediaCenter"
        Update_Link(169).x86 = "Client/WMPNetShare MediaCenter"

        Update_Link(170).Nr = 2547666

        Update_Link(171).Nr = 2548133
        Update_Link(171).x64 = "Server/media server"

        Update_Link(172).Nr = 2548388

        Update_Link(173).Nr = 2548538
        Update_Link(173).x64 = "Server"

        Update_Link(174).Nr = 2549067
        Update_Link(174).x64 = "Client and Server"
        Update_Link(174).x86 = "Client"

        Update_Link(175).Nr = 2549079
        Update_Link(176).Nr = 2549818
        Update_Link(177).Nr = 2550648

        Update_Link(178).Nr = 2551090
        Update_Link(178).x64 = "Client and Server/IIS"
        Update_Link(178).x86 = "Client/IIS"

        Update_Link(179).Nr = 2551687
        Update_Link(179).x64 = "Client and Server/IIS"
        Update_Link(179).x86 = "Client/IIS"
        Update_Link(180).Nr = 2552055
        Update_Link(181).Nr = 2552343

        Update_Link(182).Nr = 2554231
        Update_Link(182).x64 = "Client and Server/WMPNetShare MediaCenter"
        Update_Link(182).x86 = "Client/WMPNetShare MediaCenter"

        Update_Link(183).Nr = 2554859
        Update_Link(184).Nr = 2554876
        Update_Link(185).Nr = 2555189
        Update_Link(186).Nr = 2555392
        Update_Link(187).Nr = 2555428
        Update_Link(188).Nr = 2555948

        Update_Link(189).Nr = 2555958
        Update_Link(189).x64 = "Client and Server/SNMP"
        Update_Link(189).x86 = "Client/SNMP"

        Update_Link(190).Nr = 2556532
        Update_Link(190).x64 = "Client and Server/Keep"
        Update_Link(191).Nr = 2558990

        Update_Link(192).Nr = 2560289
        Update_Link(192).x64 = "Client and Server/IIS"
        Update_Link(192).x86 = "Client/IIS"

        Update_Link(193).Nr = 2560656
        Update_Link(194).Nr = 2561821

        Update_Link(195).Nr = 2563210
        Update_Link(196).Nr = 2563227
        Update_Link(197).Nr = 2563399
        Update_Link(198).Nr = 2564958
        Update_Link(199).Nr = 2566059

        Update_Link(200).Nr = 2566314
        Update_Link(200).x64 = "Client and Server/IIS"
        Update_Link(200).x86 = "Client/IIS"

        Update_Link(201).Nr = 2566592

        Update_Link(202).Nr = 2568771
        Update_Link(202).x64 = "Client and Server/server or RSAT"
        Update_Link(202).x86 = "Client/RSAT"

        Update_Link(203).Nr = 2569389
        Update_Link(204).Nr = 2569601

        Update_Link(205).Nr = 2570814
        Update_Link(205).x64 = "Client/embedded"
        Update_Link(205).x86 = "Client/embedded"

        Update_Link(206).Nr = 2570947

        Update_Link(207).Nr = 2571621
        Update_Link(207).x64 = "Server"

        Update_Link(208).Nr = 2573437
        Update_Link(208).x64 = "Client/embedded"
        Update_Link(208).x86 = "Client/embedded"

        Update_Link(209).Nr = 2573449
        Update_Link(209).x64 = "Client/embedded"
        Update_Link(209).x86 = "Client/embedded"

        Update_Link(210).Nr = 2575509
        Update_Link(211).Nr = 2575866
        Update_Link(212).Nr = 2575928
        Update_Link(213).Nr = 2575946
        Update_Link(214).Nr = 2577550
        Update_Link(215).Nr = 2577968
        Update_Link(216).Nr = 2578214

        Update_Link(217).Nr = 2579686
        Update_Link(217).x64 = "Client and Server/WMPNetShare MediaCenter"
        Update_Link(217).x86 = "Client/WMPNetShare MediaCenter"

        Update_Link(218).Nr = 2580504
        Update_Link(218).x64 = "Server"
        Update_Link(219).Nr = 2581359

        Update_Link(220).Nr = 2581608
        Update_Link(220).x64 = "Client and Server/GroupPolicy"
        Update_Link(220).x86 = "Client/GroupPolicy"

        Update_Link(221).Nr = 2581690
        Update_Link(221).x64 = "Client and Server/server or RSAT"
        Update_Link(221).x86 = "Client/RSAT"

        Update_Link(222).Nr = 2581719
        Update_Link(222).x64 = "Client and Server/IIS"
        Update_Link(222).x86 = "Client/IIS"
        Update_Link(223).Nr = 2582203
        Update_Link(224).Nr = 2582679
        Update_Link(225).Nr = 2584449
        Update_Link(226).Nr = 2584454
        Update_Link(227).Nr = 2584475
        Update_Link(228).Nr = 2584577

        Update_Link(229).Nr = 2586470
        Update_Link(229).x64 = "Server/Hyper-V"
        Update_Link(230).Nr = 2587660
        Update_Link(230).x64 = "Server/Hyper-V"

        Update_Link(231).Nr = 2587894
        Update_Link(231).x64 = "Server/IIS"

        Update_Link(232).Nr = 2588507
        Update_Link(233).Nr = 2589015

        Update_Link(234).Nr = 2589154
        Update_Link(234).x64 = "Client and Server/server or RSAT"
        Update_Link(234).x86 = "Client/RSAT"

        Update_Link(235).Nr = 2590550
        Update_Link(236).Nr = 2591271

        Update_Link(237).Nr = 2591402
        Update_Link(237).x64 = "Server"

        Update_Link(238).Nr = 2591462
        Update_Link(239).Nr = 2591500
        Update_Link(240).Nr = 2591857
        Update_Link(241).Nr = 2592525

        Update_Link(242).Nr = 2594586
        Update_Link(242).x64 = "Client and Server/IIS"
        Update_Link(242).x86 = "Client/IIS"

        Update_Link(243).Nr = 2597665
        Update_Link(243).x64 = "Client and Server/IIS"
        Update_Link(243).x86 = "Client/IIS"

        Update_Link(244).Nr = 2598845
        Update_Link(244).x64 = "Client and Server/IE8"
        Update_Link(244).x86 = "Client/IE8"

        Update_Link(245).Nr = 2599437
        Update_Link(246).Nr = 2599521
        Update_Link(247).Nr = 2600100
        Update_Link(248).Nr = 2600484
        Update_Link(249).Nr = 2600907
        Update_Link(250).Nr = 2601207
        Update_Link(251).Nr = 2601456
        Update_Link(252).Nr = 2603203

        Update_Link(253).Nr = 2603229
        Update_Link(253).x64 = "Client and Server/not integratable"

        Update_Link(254).Nr = 2603469
        Update_Link(255).Nr = 2604521

        Update_Link(256).Nr = 2607047
        Update_Link(256).x64 = "Client and Server/server or RSAT"
        Update_Link(256).x86 = "Client/RSAT"

        Update_Link(257).Nr = 2607070
        Update_Link(257).x64 = "Client and Server/WUA"
        Update_Link(257).x86 = "Client/WUA"

        Update_Link(258).Nr = 2607560
        Update_Link(258).x64 = "Client/embedded"
        Update_Link(258).x86 = "Client/embedded"

        Update_Link(259).Nr = 2608408
        Update_Link(259).x64 = "Server"

        Update_Link(260).Nr = 2608658
        Update_Link(260).x64 = "Client and Server"

        Update_Link(261).Nr = 2610379
        Update_Link(262).Nr = 2612966
        Update_Link(263).Nr = 2613988
        Update_Link(264).Nr = 2614066
        Update_Link(265).Nr = 2614451
        Update_Link(266).Nr = 2614892
        Update_Link(267).Nr = 2615174
        Update_Link(268).Nr = 2615327
        Update_Link(269).Nr = 2615592
        Update_Link(270).Nr = 2615701
        Update_Link(271).Nr = 2616332
        Update_Link(272).Nr = 2616386
        Update_Link(273).Nr = 2616471
        Update_Link(274).Nr = 2616879
        Update_Link(275).Nr = 2617157
        Update_Link(276).Nr = 2617858
        Update_Link(277).Nr = 2617878

        Update_Link(278).Nr = 2618115
        Update_Link(278).x64 = "Server"

        Update_Link(279).Nr = 2618301
        Update_Link(280).Nr = 2618517
        Update_Link(281).Nr = 2618535
        Update_Link(282).Nr = 2618574
        Update_Link(283).Nr = 2618640

        Update_Link(284).Nr = 2618752
        Update_Link(284).x64 = "Client and Server/IIS"
        Update_Link(284).x86 = "Client/IIS"

        Update_Link(285).Nr = 2618914

        Update_Link(286).Nr = 2619082
        Update_Link(286).x64 = "Client and Server/server or RSAT"
        Update_Link(286).x86 = "Client/RSAT"
        Update_Link(287).Nr = 2619234

        Update_Link(288).Nr = 2619260
        Update_Link(288).x64 = "Client and Server/WMPNetShare MediaCenter"
        Update_Link(288).x86 = "Client/WMPNetShare MediaCenter"

        Update_Link(289).Nr = 2619291
        Update_Link(290).Nr = 2619328
        Update_Link(291).Nr = 2619331
        Update_Link(292).Nr = 2619339
        Update_Link(293).Nr = 2619497
        Update_Link(294).Nr = 2619836
        Update_Link(295).Nr = 2619914

        Update_Link(296).Nr = 2620264
        Update_Link(296).x64 = "Server"

        Update_Link(297).Nr = 2620704
        Update_Link(298).Nr = 2620712
        Update_Link(299).Nr = 2621440
        Update_Link(300).Nr = 2621491
        Update_Link(301).Nr = 2624668
        Update_Link(302).Nr = 2624677
        Update_Link(303).Nr = 2624868
        Update_Link(304).Nr = 2625430
        Update_Link(305).Nr = 2625434
        Update_Link(306).Nr = 2625737

        Update_Link(307).Nr = 2626067
        Update_Link(307).x64 = "Server/small server/WMS"

        Update_Link(308).Nr = 2626968
        Update_Link(308).x64 = "Server/NFS"

        Update_Link(309).Nr = 2627272
        Update_Link(309).x64 = "Server"
        Update_Link(310).Nr = 2627273
        Update_Link(311).Nr = 2627489

        Update_Link(312).Nr = 2630429
        Update_Link(312).x64 = "Server/small server/SBS"

        Update_Link(313).Nr = 2630434
        Update_Link(313).x64 = "Server/small server/WHS"

        Update_Link(314).Nr = 2630436
        Update_Link(314).x64 = "Server/small server/WSS"
        Update_Link(315).Nr = 2630445
        Update_Link(315).x64 = "Client/Client Connector for SBS WSS WHS"
        Update_Link(315).x86 = "Client/Client Connector for SBS WSS WHS"
        Update_Link(316).Nr = 2631813
        Update_Link(317).Nr = 2632149

        Update_Link(318).Nr = 2632503
        Update_Link(318).x64 = "Client and Server/IE8"
        Update_Link(318).x86 = "Client/IE8"

        Update_Link(319).Nr = 2632816
        Update_Link(319).x64 = "Server"

        Update_Link(320).Nr = 2633127

        Update_Link(321).Nr = 2633171
        ' Only x86 gets a category here, so x64 keeps the "" from the reset loop. The two fields
        ' are independent, and either one may be set alone.
        Update_Link(321).x86 = "Client/Keep"

        Update_Link(322).Nr = 2633200
        Update_Link(323).Nr = 2633205
        Update_Link(324).Nr = 2633667
        Update_Link(325).Nr = 2633873
        Update_Link(326).Nr = 2634328
        Update_Link(327).Nr = 2635500
        Update_Link(328).Nr = 2635972
        Update_Link(329).Nr = 2636056

        Update_Link(330).Nr = 2636573
        Update_Link(330).x64 = "Server/VMdriver"

        Update_Link(331).Nr = 2636591
        Update_Link(332).Nr = 2636613
        Update_Link(333).Nr = 2636963

        Update_Link(334).Nr = 2637070
        Update_Link(334).x64 = "Server"

        Update_Link(335).Nr = 2637197
        Update_Link(335).x64 = "Server/cluster"
        Update_Link(336).Nr = 2637518
        Update_Link(337).Nr = 2637924
        Update_Link(338).Nr = 2638018

        Update_Link(339).Nr = 2639032
        Update_Link(339).x64 = "Server/cluster"

        Update_Link(340).Nr = 2639043
        Update_Link(341).Nr = 2639077

        Update_Link(342).Nr = 2639308
        Update_Link(342).x64 = "Client and Server/Keep"
        Update_Link(342).x86 = "Client/Keep"

        Update_Link(343).Nr = 2639320
        Update_Link(344).Nr = 2639505

        Update_Link(345).Nr = 2640130
        Update_Link(345).x64 = "Client and Server/SUA"
        Update_Link(345).x86 = "Client/SUA"

        Update_Link(346).Nr = 2640148
        Update_Link(347).Nr = 2640459
        Update_Link(348).Nr = 2640472
        Update_Link(349).Nr = 2640696
        Update_Link(350).Nr = 2641192
        Update_Link(351).Nr = 2641222
        Update_Link(352).Nr = 2641618
        Update_Link(353).Nr = 2641634
        Update_Link(354).Nr = 2641690
        Update_Link(355).Nr = 2642357

        Update_Link(356).Nr = 2642947
        Update_Link(356).x64 = "Client and Server/GroupPolicy"
        Update_Link(356).x86 = "Client/GroupPolicy"

        Update_Link(357).Nr = 2643719
        Update_Link(358).Nr = 2644491

        Update_Link(359).Nr = 2644615
        Update_Link(359).x64 = "Client and Server/Keep"
        Update_Link(359).x86 = "Client/Keep"

        Update_Link(360).Nr = 2645594
        Update_Link(361).Nr = 2645610
        Update_Link(362).Nr = 2645640

        Update_Link(363).Nr = 2645895
        Update_Link(363).x64 = "Client/embedded"
        Update_Link(363).x86 = "Client/embedded"

        Update_Link(364).Nr = 2646060
        Update_Link(364).x64 = "Client/Additions"
        Update_Link(364).x86 = "Client/Additions"

        Update_Link(365).Nr = 2646168
        Update_Link(366).Nr = 2646563

        Update_Link(367).Nr = 2646735
        Update_Link(367).x64 = "Client and Server/IIS"
        Update_Link(367).x86 = "Client/IIS"

        Update_Link(368).Nr = 2646886
        Update_Link(368).x64 = "Client and Server/IIS"
        Update_Link(368).x86 = "Client/IIS"

        Update_Link(369).Nr = 2647169

        Update_Link(370).Nr = 2647170
        Update_Link(370).x64 = "Server"

        Update_Link(371).Nr = 2647409
        Update_Link(372).Nr = 2647452
        Update_Link(373).Nr = 2647518

        Update_Link(374).Nr = 2647582
        Update_Link(374).x64 = "Server"

        Update_Link(375).Nr = 2647753
        Update_Link(375).x64 = "Client and Server"
        Update_Link(375).x86 = "Client"
        Update_Link(376).Nr = 2647878

        Update_Link(377).Nr = 2647954
        Update_Link(377).x64 = "Client and Server"
        Update_Link(377).x86 = "Client"

        Update_Link(378).Nr = 2648039
        Update_Link(379).Nr = 2648397

        Update_Link(380).Nr = 2648402
        Update_Link(380).x64 = "Server"
        Update_Link(381).Nr = 2648662
        Update_Link(381).x64 = "Server"
        Update_Link(382).Nr = 2649422
        Update_Link(382).x64 = "Server"

        Update_Link(383).Nr = 2649672
        Update_Link(383).x64 = "Client/embedded"
        Update_Link(383).x86 = "Client/embedded"

        Update_Link(384).Nr = 2649904
        Update_Link(385).Nr = 2649909
        Update_Link(385).x64 = "Client and Server/DVD"
        Update_Link(386).Nr = 2650146
        Update_Link(387).Nr = 2652029

        Update_Link(388).Nr = 2652034
        Update_Link(388).x64 = "Client/VPC"
        Update_Link(388).x86 = "Client/VPC"

        Update_Link(389).Nr = 2652246
        Update_Link(390).Nr = 2652553

        Update_Link(391).Nr = 2652984
        Update_Link(391).x64 = "Server/small server/BPA"

        Update_Link(392).Nr = 2653030
        Update_Link(393).Nr = 2653312
        Update_Link(394).Nr = 2653385

        Update_Link(395).Nr = 2653810
        Update_Link(395).x64 = "Client and Server/GroupPolicy"
        Update_Link(395).x86 = "Client/GroupPolicy"

        Update_Link(396).Nr = 2654363
        Update_Link(397).Nr = 2654428
        Update_Link(398).Nr = 2654875

        Update_Link(399).Nr = 2655244
        Update_Link(399).x64 = "Client and Server/SNMP"

        Update_Link(400).Nr = 2655998
        Update_Link(401).Nr = 2656356
        Update_Link(402).Nr = 2659071
        Update_Link(403).Nr = 2659158

        Update_Link(404).Nr = 2659440
        Update_Link(404).x64 = "Client and Server"
        Update_Link(404).x86 = "Client"
        Update_Link(405).Nr = 2659493
        Update_Link(406).Nr = 2660075
        Update_Link(407).Nr = 2661001

        Update_Link(408).Nr = 2661332
        Update_Link(408).x64 = "Client and Server"
        Update_Link(408).x86 = "Client"

        Update_Link(409).Nr = 2661641
        Update_Link(410).Nr = 2661672
        Update_Link(411).Nr = 2661794
        Update_Link(412).Nr = 2661796
        Update_Link(413).Nr = 2662288
        Update_Link(414).Nr = 2662585

        Update_Link(415).Nr = 2662672
        Update_Link(415).x64 = "Server/NFS"

        Update_Link(416).Nr = 2663352

        Update_Link(417).Nr = 2663685
        Update_Link(417).x64 = "Server"

        Update_Link(418).Nr = 2663820
        Update_Link(418).x64 = "Client/embedded"
        Update_Link(418).x86 = "Client/embedded"
        Update_Link(419).Nr = 2664055

        Update_Link(420).Nr = 2664186
        ' Another entry with a category in x86 only. The x64 field of slot 420 stays empty.
        Update_Link(420).x86 = "Client/embedded"

        Update_Link(421).Nr = 2664203
        Update_Link(421).x64 = "Client and Server"
        Update_Link(421).x86 = "Client"

        Update_Link(422).Nr = 2664375
        Update_Link(422).x64 = "Client and Server"
        Update_Link(422).x86 = "Client"

        Update_Link(423).Nr = 2664408
        Update_Link(424).Nr = 2664446
        Update_Link(425).Nr = 2664888

        Update_Link(426).Nr = 2665362
        Update_Link(426).x64 = "Client and Server"
        Update_Link(426).x86 = "Client"

        Update_Link(427).Nr = 2665364

        Update_Link(428).Nr = 2665616
        Update_Link(428).x64 = "Server"

        Update_Link(429).Nr = 2665809
        Update_Link(429).x64 = "Client and Server"
        Update_Link(429).x86 = "Client"

        Update_Link(430).Nr = 2665875
        Update_Link(430).x64 = "Client and Server/MSMQ"
        Update_Link(430).x86 = "Client/MSMQ"

        Update_Link(431).Nr = 2666300
        Update_Link(431).x64 = "Client and Server"
        Update_Link(431).x86 = "Client"
        Update_Link(432).Nr = 2666390
        Update_Link(432).x64 = "Client and Server"
        Update_Link(432).x86 = "Client"
        Update_Link(433).Nr = 2666484
        Update_Link(433).x64 = "Client and Server"
        Update_Link(433).x86 = "Client"

        Update_Link(434).Nr = 2666703
        Update_Link(434).x64 = "Server/Hyper-V"

        Update_Link(435).Nr = 2667241

        Update_Link(436).Nr = 2667402

        Update_Link(437).Nr = 2669522

        Update_Link(438).Nr = 2670667
        Update_Link(438).x64 = "Client and Server"
        Update_Link(438).x86 = "Client"

        Update_Link(439).Nr = 2672484
        Update_Link(439).x64 = "Client and Server"
        Update_Link(439).x86 = "Client"

        Update_Link(440).Nr = 2673977
        Update_Link(440).x64 = "Client and Server"
        Update_Link(440).x86 = "Client"

        Update_Link(441).Nr = 2674365
        Update_Link(441).x64 = "Client and Server"
        Update_Link(441).x86 = "Client"

        Update_Link(442).Nr = 2674551
        Update_Link(442).x64 = "Server/cluster"

        Update_Link(443).Nr = 2674913
        Update_Link(443).x64 = "Client and Server"
        Update_Link(443).x86 = "Client"

        Update_Link(444).Nr = 2675275
        Update_Link(444).x64 = "Client and Server/GroupPolicy"
        Update_Link(444).x86 = "Client/GroupPolicy"
        Update_Link(445).Nr = 2675469

        Update_Link(446).Nr = 2675498
        Update_Link(446).x64 = "Client and Server"
        Update_Link(446).x86 = "Client"

        Update_Link(447).Nr = 2675611
        Update_Link(447).x64 = "Client and Server"
        Update_Link(447).x86 = "Client"

        Update_Link(448).Nr = 2675625
        Update_Link(448).x64 = "Client and Server/NFS"
        Update_Link(448).x86 = "Client/NFS"

        Update_Link(449).Nr = 2675785
        Update_Link(449).x64 = "Client and Server"
        Update_Link(449).x86 = "Client"

        Update_Link(450).Nr = 2675806
        Update_Link(450).x64 = "Client and Server"
        Update_Link(450).x86 = "Client"

        Update_Link(451).Nr = 2681116
        Update_Link(451).x64 = "Client and Server"
        Update_Link(451).x86 = "Client"

        Update_Link(452).Nr = 2682616
        Update_Link(452).x64 = "Client and Server/IIS"
        Update_Link(452).x86 = "Client/IIS"

        ' Must equal the highest literal index above. If it is lower, the appended entries
        ' overwrite table records and keep any fields they do not set. If it is higher, empty
        ' records enter the sort.
        AnzUpdateLinks = 452

        ' The x86 path appends four entries here and the x64 path appends one. From this point on,
        ' the slot numbers depend on the architecture.
        If Foundation_is_x86 = True Then

            ' On x86 the four appended records take slots 453 To 456. The shared appended block
            ' after this If therefore starts at slot 457 here and at slot 454 on x64.
            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Writing past the current upper bound of Update_Link raises an
            ' IndexOutOfRangeException. The array must already hold at least the final count,
            ' which is 468 on x86 client, because no step before the final ReDim makes it larger.
            Update_Link(AnzUpdateLinks).Nr = 974405
            Update_Link(AnzUpdateLinks).x86 = "Client/WIF"

            AnzUpdateLinks = AnzUpdateLinks + 1
            Update_Link(AnzUpdateLinks).Nr = 2503351
            ' After the sort, 2503351 moves from slot 454 to its place between 2502789 and
            ' 2503784.
            Update_Link(AnzUpdateLinks).x86 = "Client/WIF"

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' This record and the next carry only a Nr. Both of their fields stay empty unless an
            ' override with the same Nr is added to Add_links.
            Update_Link(AnzUpdateLinks).Nr = 2579274

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' After the sort it lands between 2647753 and 2647878. That places it after the shared
            ' 2647644, even though it was appended before that entry.
            Update_Link(AnzUpdateLinks).Nr = 2647841

        Else

            ' 974405 is added on both architectures, but only the field for the current
            ' architecture gets a category.
            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Slot 453 on x64. The x86 field stays "" here, while on x86 the same Nr gets an x86
            ' category and an empty x64 field.
            Update_Link(AnzUpdateLinks).Nr = 974405
            Update_Link(AnzUpdateLinks).x64 = "Client and Server/WIF"

        End If

        ' These appended entries are not in KB order. The sort at the end puts them in place.
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Slot 454 on x64 and slot 457 on x86. After the sort it sits between 2483564 and 2485986.
        Update_Link(AnzUpdateLinks).Nr = 2485543
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/NFS"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Its number is lower than that of the entry appended just before it. The sort handles
        ' this, and it ends up between 2462182 and 2462585 wherever it was appended.
        Update_Link(AnzUpdateLinks).Nr = 2462576
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/NFS"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Ends up between 2493989 and 2494427 after the sort. Like the other RSAT entries, it sets
        ' both fields.
        Update_Link(AnzUpdateLinks).Nr = 2494036
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/server or RSAT"
        Update_Link(AnzUpdateLinks).x86 = "Client/RSAT"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Only x64 gets a category, so the x86 field of this record stays "" on both
        ' architectures.
        Update_Link(AnzUpdateLinks).Nr = 2549661
        Update_Link(AnzUpdateLinks).x64 = "Server"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Lands between 2577550 and 2577968 after the sort.
        Update_Link(AnzUpdateLinks).Nr = 2577917
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/server or RSAT"
        Update_Link(AnzUpdateLinks).x86 = "Client/RSAT"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Sets only x64, so on x86 this record has an empty x86 field. By contrast, 974405 gets an
        ' x86 category from the branch above.
        Update_Link(AnzUpdateLinks).Nr = 2607496
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/WIF"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Ends up between 2647582 and 2647753 after the sort. On x86 it therefore comes before
        ' 2647841 from the x86 branch.
        Update_Link(AnzUpdateLinks).Nr = 2647644
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/server or RSAT"
        Update_Link(AnzUpdateLinks).x86 = "Client/RSAT"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' After the sort it falls between 2656356 and 2659071.
        Update_Link(AnzUpdateLinks).Nr = 2656946
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/server or RSAT"
        Update_Link(AnzUpdateLinks).x86 = "Client/RSAT"
        AnzUpdateLinks = AnzUpdateLinks + 1
        ' Lands between 2673977 and 2674365 after the sort.
        Update_Link(AnzUpdateLinks).Nr = 2674100
        Update_Link(AnzUpdateLinks).x64 = "Client and Server/server or RSAT"
        Update_Link(AnzUpdateLinks).x86 = "Client/RSAT"
        ' This increment belongs to the 2641962 entry below. Each appended entry must bump the
        ' count before writing its slot, or it overwrites the previous entry.
        AnzUpdateLinks = AnzUpdateLinks + 1

        ' Slot 466 on x86 and slot 463 on x64. Both fields get the same "Client/AD LDS" path,
        ' whereas table slot 18 gives its x64 field the "Client and Server/AD LDS" path.
        Update_Link(AnzUpdateLinks).Nr = 2641962
        Update_Link(AnzUpdateLinks).x64 = "Client/AD LDS"
        Update_Link(AnzUpdateLinks).x86 = "Client/AD LDS"

        ' 917607 is added either way, so the count does not change. The server variant sets only
        ' an x64 category.
        If Foundation_is_Server = True Then

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Slot 464 on x64. Only x64 is set, so the server variant leaves x86 empty. After the
            ' sort, 917607 becomes the second record, right after 912706.
            Update_Link(AnzUpdateLinks).Nr = 917607
            Update_Link(AnzUpdateLinks).x64 = "Server/Additions"

        Else

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Slot 467 on x86 client and slot 464 on x64 client. Both fields are set here, so the
            ' client variant differs from the server one in x86 as well as in its x64 path.
            Update_Link(AnzUpdateLinks).Nr = 917607
            Update_Link(AnzUpdateLinks).x64 = "Client/Additions"
            Update_Link(AnzUpdateLinks).x86 = "Client/Additions"

        End If

        ' Only this entry depends on the edition for its count. On x64 the total is 466 with it on
        ' server and 465 without it on client. On x86 client the total is 468.
        If Foundation_is_Server = True Then

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Slot 465 on x64 server. After the sort it follows the appended 974405 and comes
            ' before 974674 from table slot 16.
            Update_Link(AnzUpdateLinks).Nr = 974408
            Update_Link(AnzUpdateLinks).x64 = "Server/ADFS"

        End If

        ' 2647516 is always added. Only its category changes with the installed browser version.
        If IE9_is_installed = False Then

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Always the last appended record: slot 468 on x86 client, 466 on x64 server and 465
            ' on x64 client. After the sort it sits between 2647452 and 2647518.
            Update_Link(AnzUpdateLinks).Nr = 2647516
            Update_Link(AnzUpdateLinks).x64 = "Client and Server/IE8"
            Update_Link(AnzUpdateLinks).x86 = "Client/IE8"

        Else

            AnzUpdateLinks = AnzUpdateLinks + 1
            ' Takes the same slot as in the other branch, and only the two category strings
            ' differ. The count and the sorted position are the same whichever branch runs.
            Update_Link(AnzUpdateLinks).Nr = 2647516
            Update_Link(AnzUpdateLinks).x64 = "Client and Server/IE9"
            Update_Link(AnzUpdateLinks).x86 = "Client/IE9"

        End If

        'Cabs
        For J = 1 To AnzUpdateLinks
            ' Scans only 1 To Anz_Add_Links. An override whose Nr is missing from the table is
            ' never applied.
            For K = 1 To Anz_Add_Links
                ' Matching is by KB number only. The position of the entry in the table does not
                ' matter.
                If (Update_Link(J).Nr = Add_links(K).Nr) Then

                    ' Replaces the whole record, so the category strings are dropped in favour of
                    ' the direct links. Unset strings compare equal to "" in VB, so cab-only
                    ' overrides never reach this assignment.
                    If (Add_links(K).x64 <> "") Or (Add_links(K).x86 <> "") Then Update_Link(J) = Add_links(K)
                    ' cab is only ever set to True here, never cleared. The reset loop above is
                    ' what clears it.
                    If Add_links(K).cab = True Then
                        ' For example, when J reaches the 2630429 record, K = 5 matches. Its x64
                        ' and x86 fields are unset, so the replacement is skipped and only this
                        ' line runs, which leaves the category in place. For K = 1 To 4 the
                        ' replacement runs instead, and cab stays False because those overrides
                        ' never set it.
                        Update_Link(J).cab = True
                    End If
                    ' Leaves the inner loop only, so just the first override with a matching Nr is
                    ' applied.
                    Exit For
                End If
            Next
        Next

        ' Zero-based with exactly AnzUpdateLinks items. Array.Sort sorts the whole array, so slot
        ' 0 of Update_Link must not be among the keys.
        ReDim New_Add_links(0 To AnzUpdateLinks - 1)
        ' Array.Sort with a keys array and an items array needs the items array to be at least as
        ' long as the keys array. Both are sized to AnzUpdateLinks here, so every key has a
        ' position to travel with.
        ReDim New_Pos_Add_links(0 To AnzUpdateLinks - 1)
        ' Index 0 of the temporary array is never filled.
        ReDim Temp_Update_Link(0 To AnzUpdateLinks)

        ' Key k holds the Nr of table slot k + 1, and the paired item records that slot number.
        For k = 0 To AnzUpdateLinks - 1
            ' Reads slots 1 To AnzUpdateLinks, which include the appended records and the merged
            ' overrides, so every record added above takes part in the sort.
            New_Add_links(k) = Update_Link(k + 1).Nr
            ' Stores the 1-based slot so that the copy loop can fetch the full record once the
            ' keys are reordered. During the sort only the keys and these positions move, never
            ' the records themselves.
            New_Pos_Add_links(k) = k + 1
        Next
        ' Sorts the keys and moves each position along with its key. The sort is not stable, so if
        ' a KB number appeared twice, the order of those records would be unspecified.
        Array.Sort(New_Add_links, New_Pos_Add_links)

        ' Walks the sorted pairs. Entry k - 1 of the zero-based sorted arrays becomes record k,
        ' which turns the sort result back into the 1-based table layout.
        For k = 1 To AnzUpdateLinks
            ' For example, on x86 client the sorted keys start 912706, 917607, 943790. The
            ' positions then start 1, 467, 2, so Temp_Update_Link(2) takes the appended 917607
            ' record from slot 467.
            Temp_Update_Link(k) = Update_Link(New_Pos_Add_links(k - 1))
        Next

        ' ReDim without Preserve discards the old contents, which is why the sorted copy is kept
        ' in Temp_Update_Link. The array now has exactly AnzUpdateLinks + 1 elements, and index 0
        ' holds a default record.
        ReDim Update_Link(0 To AnzUpdateLinks)

        ' Copies the sorted records back index for index into the newly dimensioned array.
        ' Afterwards Update_Link(1) holds the lowest number, 912706, and
        ' Update_Link(AnzUpdateLinks) holds the highest, 2682616 from table slot 452.
        For k = 1 To AnzUpdateLinks
            Update_Link(k) = Temp_Update_Link(k)
        Next

    End Sub


#End Region

End Module

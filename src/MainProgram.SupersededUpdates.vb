Partial Module MainProgram

    '
    'SUBROUTINE - Get_Superseded_Updates
    '
    Sub Get_Superseded_Updates()

        ' This routine reads FoundationTypeInp, the Foundation_ flags, RSAT_is_installed,
        ' ADLDS_is_installed and IE9_is_installed, so all of these must be set before it is
        ' called. Superseded is never resized here. It must already reach at least index 524: 507
        ' fixed entries plus up to 17 conditional ones when every condition adds its entries. Slot
        ' 0 lies outside the range 1 to AnzSuperseded that is sorted and copied back, so it keeps
        ' its place, and its Nr of 1 stays below every real update number. Its Newest is not set
        ' here.
        Superseded(0).Nr = 1

        ' The fixed entries are listed in ascending Nr order, but the conditional ones below are
        ' appended out of order (2159360 comes after 2569105, for example). That is why the whole
        ' table is sorted at the end. A new fixed entry only needs an unused index, not a place in
        ' numeric order.
        Superseded(1).Nr = 942914
        ' Newest is text, not a number. It can hold one update number, a comma-separated list of
        ' several, the slash placeholder resolved later, or a non-numeric identifier such as the
        ' one on entry 26. A replacement number can also be lower than Nr, as on entries 99, 275
        ' and 449.
        Superseded(1).Newest = "2647753"

        ' Entries 2 and 13 share the replacement 2607070. Nothing requires a Newest value to be
        ' unique, so one newer update can stand for any number of superseded ones.
        Superseded(2).Nr = 949104
        Superseded(2).Newest = "2607070"

        Superseded(3).Nr = 952730
        ' 2647516 is also the replacement of entries 24, 100, 142, 177, 238 and 457. It is also
        ' the replacement of all five browser-related entries appended near the end of the
        ' routine.
        Superseded(3).Newest = "2647516"

        Superseded(4).Nr = 969744
        Superseded(4).Newest = "2640459"

        Superseded(5).Nr = 973640
        Superseded(5).Newest = "2554876"

        Superseded(6).Nr = 975212
        ' 2579274 gains an entry of its own, with replacement 2645640, when Foundation_is_x64 is
        ' True. On other systems no entry in the table has 2579274 as its Nr.
        Superseded(6).Newest = "2579274"

        Superseded(7).Nr = 976902
        Superseded(7).Newest = "2533552"

        Superseded(8).Nr = 979350
        Superseded(8).Newest = "2639043"

        Superseded(9).Nr = 980294
        ' 2667241 recurs as the replacement of entries 44, 107, 263, 343, 400 and 490. Each slot
        ' is assigned separately, so changing the value here leaves those entries as they are.
        Superseded(9).Newest = "2667241"

        Superseded(10).Nr = 980915
        Superseded(10).Newest = "2664375"

        ' The table's ascending order is numeric, not textual. Here the Nr values move from six
        ' digits to seven, and 983534 properly sits before 2065362. The final sort compares Long
        ' keys, so it keeps that numeric order as well.
        Superseded(11).Nr = 981156
        ' This is the list form: numbers joined by a comma and a single space. Every list in this
        ' routine uses that same separator, including the conditional ones, so keep that spelling
        ' when a list is edited or added.
        Superseded(11).Newest = "2621440, 2647409"

        Superseded(12).Nr = 981704
        Superseded(12).Newest = "2642947"

        Superseded(13).Nr = 982010
        Superseded(13).Newest = "2607070"

        Superseded(14).Nr = 983234
        Superseded(14).Newest = "2575928"

        Superseded(15).Nr = 983534
        Superseded(15).Newest = "2647170"

        Superseded(16).Nr = 2065362
        Superseded(16).Newest = "2664408"

        Superseded(17).Nr = 2205122
        Superseded(17).Newest = "2570947"

        Superseded(18).Nr = 2254637
        Superseded(18).Newest = "2624677"

        Superseded(19).Nr = 2260913
        Superseded(19).Newest = "2669522"

        Superseded(20).Nr = 2263829
        Superseded(20).Newest = "2586470"

        Superseded(21).Nr = 2277122
        Superseded(21).Newest = "2673977"

        Superseded(22).Nr = 2277904
        Superseded(22).Newest = "2661794"

        Superseded(23).Nr = 2301288
        ' 2521923 is also the replacement of entry 43 and the first value in the list on entry
        ' 244.
        Superseded(23).Newest = "2521923"

        Superseded(24).Nr = 2310253
        Superseded(24).Newest = "2647516"

        Superseded(25).Nr = 2319435
        Superseded(25).Newest = "2532531"

        ' Nr stays numeric even though this entry's Newest is text. The entry is sorted by 2360829
        ' like any other, and only its replacement side is non-numeric.
        Superseded(26).Nr = 2360829
        Superseded(26).Newest = "SUA1007"

        Superseded(27).Nr = 2391591
        Superseded(27).Newest = "2661672"

        Superseded(28).Nr = 2394849
        Superseded(28).Newest = "2512723"

        Superseded(29).Nr = 2394911
        ' 2618914 is the single replacement here and on entries 127, 235, 309 and 441. It is also
        ' the last value of the lists on entries 124 and 171.
        Superseded(29).Newest = "2618914"

        Superseded(30).Nr = 2397190
        Superseded(30).Newest = "2639077"

        Superseded(31).Nr = 2400157
        Superseded(31).Newest = "2584454"

        Superseded(32).Nr = 2401588
        Superseded(32).Newest = "2661001"

        Superseded(33).Nr = 2401886
        Superseded(33).Newest = "2599521"

        Superseded(34).Nr = 2406705
        Superseded(34).Newest = "2661794"

        Superseded(35).Nr = 2408181
        Superseded(35).Newest = "2647170"

        Superseded(36).Nr = 2409416
        Superseded(36).Newest = "2652553"

        Superseded(37).Nr = 2411000
        Superseded(37).Newest = "2614451"

        Superseded(38).Nr = 2413670
        ' This value is a placeholder. The pass that follows the conditional entries replaces it
        ' with a single number chosen by Foundation_is_Client, so it is never left in this form
        ' once the routine ends.
        Superseded(38).Newest = "2665616 / 2641962"

        Superseded(39).Nr = 2415644
        Superseded(39).Newest = "2525608"

        Superseded(40).Nr = 2416007
        Superseded(40).Newest = "2621491"

        Superseded(41).Nr = 2416849
        Superseded(41).Newest = "2675498"

        Superseded(42).Nr = 2417038
        Superseded(42).Newest = "2659440"

        Superseded(43).Nr = 2424375
        Superseded(43).Newest = "2521923"

        Superseded(44).Nr = 2425534
        Superseded(44).Newest = "2667241"

        Superseded(45).Nr = 2428216
        Superseded(45).Newest = "2566314"

        Superseded(46).Nr = 2439181
        Superseded(46).Newest = "2584475"

        Superseded(47).Nr = 2439186
        Superseded(47).Newest = "2580504"

        Superseded(48).Nr = 2443101
        Superseded(48).Newest = "2542200"

        Superseded(49).Nr = 2444142
        Superseded(49).Newest = "2647954"

        Superseded(50).Nr = 2444328
        Superseded(50).Newest = "2612966"

        Superseded(51).Nr = 2444677
        Superseded(51).Newest = "2664055"

        Superseded(52).Nr = 2446026
        Superseded(52).Newest = "2648397"

        Superseded(53).Nr = 2446710
        ' The two numbers in this list are not in ascending order, and neither are those on
        ' entries 153 and 392. Nothing normalises the order inside a list, so it stays exactly as
        ' written.
        Superseded(53).Newest = "2669522, 2518869"

        Superseded(54).Nr = 2447659
        Superseded(54).Newest = "2661332"

        Superseded(55).Nr = 2450944
        Superseded(55).Newest = "2663685"

        Superseded(56).Nr = 2450950
        Superseded(56).Newest = "2669522"

        Superseded(57).Nr = 2457402
        Superseded(57).Newest = "2619234"

        Superseded(58).Nr = 2457836
        Superseded(58).Newest = "2545479"

        Superseded(59).Nr = 2457866
        Superseded(59).Newest = "2647753"

        Superseded(60).Nr = 2458000
        Superseded(60).Newest = "2661672"

        Superseded(61).Nr = 2458125
        ' This is the second of ten slots that use the slash placeholder: entries 38, 61, 80, 148,
        ' 227, 271, 377, 410, 434 and 453. All ten are rewritten by the same pass after the
        ' conditional entries, so each ends as a single number.
        Superseded(61).Newest = "2665616 / 2641962"

        Superseded(62).Nr = 2459268
        Superseded(62).Newest = "2621491"

        Superseded(63).Nr = 2459492
        Superseded(63).Newest = "2619291"

        Superseded(64).Nr = 2460912
        Superseded(64).Newest = "2632149"

        Superseded(65).Nr = 2460922
        Superseded(65).Newest = "2653810"

        Superseded(66).Nr = 2461007
        Superseded(66).Newest = "2669522"

        Superseded(67).Nr = 2461108
        Superseded(67).Newest = "2647753"

        Superseded(68).Nr = 2461385
        Superseded(68).Newest = "2663685"

        Superseded(69).Nr = 2462317
        Superseded(69).Newest = "2640459"

        Superseded(70).Nr = 2462362
        Superseded(70).Newest = "2627272"

        Superseded(71).Nr = 2462374
        Superseded(71).Newest = "2619291"

        Superseded(72).Nr = 2464365
        Superseded(72).Newest = "2512723"

        ' Entries 73 and 74 both map to 2675785. That replacement recurs many times in this table
        ' and also sits inside the lists of entries 153, 180 and 249.
        Superseded(73).Nr = 2465408
        Superseded(73).Newest = "2675785"

        Superseded(74).Nr = 2465772
        Superseded(74).Newest = "2675785"

        Superseded(75).Nr = 2465990
        Superseded(75).Newest = "2617858"

        Superseded(76).Nr = 2466040
        Superseded(76).Newest = "2647753"

        Superseded(77).Nr = 2466181
        Superseded(77).Newest = "2639043"

        Superseded(78).Nr = 2466438
        Superseded(78).Newest = "2675611"

        Superseded(79).Nr = 2467528
        Superseded(79).Newest = "2646886"

        Superseded(80).Nr = 2468316
        Superseded(80).Newest = "2665616 / 2641962"

        Superseded(81).Nr = 2468345
        Superseded(81).Newest = "2654363"

        Superseded(82).Nr = 2468353
        Superseded(82).Newest = "2617878"

        Superseded(83).Nr = 2468498
        Superseded(83).Newest = "2647954"

        Superseded(84).Nr = 2469100
        Superseded(84).Newest = "2675785"

        Superseded(85).Nr = 2470092
        Superseded(85).Newest = "2483564"

        Superseded(86).Nr = 2470853
        Superseded(86).Newest = "2675785"

        Superseded(87).Nr = 2470949
        Superseded(87).Newest = "2647409"

        Superseded(88).Nr = 2471472
        Superseded(88).Newest = "2624668"

        Superseded(89).Nr = 2475792
        Superseded(89).Newest = "2632503, 2510531"

        Superseded(90).Nr = 2476490
        Superseded(90).Newest = "2564958"

        Superseded(91).Nr = 2477220
        Superseded(91).Newest = "2640472"

        Superseded(92).Nr = 2477730
        Superseded(92).Newest = "2675785"

        Superseded(93).Nr = 2478662
        Superseded(93).Newest = "2633873"

        Superseded(94).Nr = 2479169
        Superseded(94).Newest = "2647954"

        Superseded(95).Nr = 2479424
        Superseded(95).Newest = "2632816"

        Superseded(96).Nr = 2479628
        Superseded(96).Newest = "2661332"

        Superseded(97).Nr = 2479710
        Superseded(97).Newest = "2647409"

        Superseded(98).Nr = 2480118
        Superseded(98).Newest = "2647753"

        Superseded(99).Nr = 2481453
        ' Sorting uses Nr only, so a replacement lower than its Nr, as here, does not move the
        ' entry. It is placed by 2481453, between 2480118 and 2482017.
        Superseded(99).Newest = "2276594"

        Superseded(100).Nr = 2482017
        Superseded(100).Newest = "2647516"

        Superseded(101).Nr = 2482122
        Superseded(101).Newest = "2624668"

        Superseded(102).Nr = 2482947
        Superseded(102).Newest = "2581359"

        Superseded(103).Nr = 2484031
        Superseded(103).Newest = "2621491"

        Superseded(104).Nr = 2484033
        ' 2584449 is the single replacement of entries 178, 288, 359 and 450, and 2647169 is that
        ' of entry 202. Here both numbers are listed together for one update.
        Superseded(104).Newest = "2584449, 2647169"

        Superseded(105).Nr = 2485376
        Superseded(105).Newest = "2555392"

        Superseded(106).Nr = 2485529
        Superseded(106).Newest = "2662672"

        Superseded(107).Nr = 2486856
        Superseded(107).Newest = "2667241"

        Superseded(108).Nr = 2487335
        Superseded(108).Newest = "2646168"

        Superseded(109).Nr = 2487426
        Superseded(109).Newest = "2661672"

        Superseded(110).Nr = 2488113
        ' 2591500 is also the first of the three values on entry 159, so two entries name it.
        Superseded(110).Newest = "2591500"

        Superseded(111).Nr = 2489036
        Superseded(111).Newest = "2524840"

        Superseded(112).Nr = 2489177
        Superseded(112).Newest = "2647954"

        Superseded(113).Nr = 2489256
        Superseded(113).Newest = "2581719"

        Superseded(114).Nr = 2489291
        Superseded(114).Newest = "2653810"

        Superseded(115).Nr = 2489740
        Superseded(115).Newest = "2509318"

        Superseded(116).Nr = 2490742
        Superseded(116).Newest = "2647409"

        Superseded(117).Nr = 2491683
        Superseded(117).Newest = "2644491"

        Superseded(118).Nr = 2491890
        Superseded(118).Newest = "2665875"

        Superseded(119).Nr = 2492505
        Superseded(119).Newest = "2546548"

        Superseded(120).Nr = 2492536
        Superseded(120).Newest = "2639505"

        Superseded(121).Nr = 2492702
        Superseded(121).Newest = "2619234"

        Superseded(122).Nr = 2492704
        Superseded(122).Newest = "2640472"

        Superseded(123).Nr = 2492765
        Superseded(123).Newest = "2615701"

        Superseded(124).Nr = 2492806
        ' The pair 2625434 and 2618914 reappears, in the same order, as the last two values of the
        ' three-item list on entry 171.
        Superseded(124).Newest = "2625434, 2618914"

        Superseded(125).Nr = 2493017
        Superseded(125).Newest = "2627272"

        Superseded(126).Nr = 2493115
        Superseded(126).Newest = "2647753"

        Superseded(127).Nr = 2493869
        Superseded(127).Newest = "2618914"

        Superseded(128).Nr = 2494016
        Superseded(128).Newest = "2639032"

        Superseded(129).Nr = 2494158
        Superseded(129).Newest = "2589015"

        Superseded(130).Nr = 2494162
        Superseded(130).Newest = "2674551"

        Superseded(131).Nr = 2494172
        Superseded(131).Newest = "2549818"

        Superseded(132).Nr = 2494666
        Superseded(132).Newest = "2659440"

        Superseded(133).Nr = 2494816
        Superseded(133).Newest = "2674913"

        Superseded(134).Nr = 2495076
        Superseded(134).Newest = "2584454"

        Superseded(135).Nr = 2495375
        Superseded(135).Newest = "2647170"

        Superseded(136).Nr = 2495523
        Superseded(136).Newest = "2541014"

        Superseded(137).Nr = 2495655
        Superseded(137).Newest = "2665875"

        Superseded(138).Nr = 2496034
        Superseded(138).Newest = "2674551"

        Superseded(139).Nr = 2496089
        Superseded(139).Newest = "2666703"

        Superseded(140).Nr = 2496400
        Superseded(140).Newest = "2584454"

        Superseded(141).Nr = 2497453
        Superseded(141).Newest = "2633873"

        Superseded(142).Nr = 2497640
        Superseded(142).Newest = "2647516"

        Superseded(143).Nr = 2497787
        Superseded(143).Newest = "2649422"

        Superseded(144).Nr = 2498549
        Superseded(144).Newest = "2664055"

        Superseded(145).Nr = 2498993
        Superseded(145).Newest = "2645594"

        Superseded(146).Nr = 2499016
        Superseded(146).Newest = "2546548"

        Superseded(147).Nr = 2500511
        Superseded(147).Newest = "2614892"

        Superseded(148).Nr = 2500682
        Superseded(148).Newest = "2665616 / 2641962"

        Superseded(149).Nr = 2502285
        Superseded(149).Newest = "2584454"

        Superseded(150).Nr = 2502664
        Superseded(150).Newest = "2659440"

        Superseded(151).Nr = 2503539
        Superseded(151).Newest = "2616879"

        Superseded(152).Nr = 2503658
        Superseded(152).Newest = "2554876"

        Superseded(153).Nr = 2503665
        ' The second value, 2579274, has its own entry mapping to 2645640 when Foundation_is_x64
        ' is True. On those systems, one of the numbers listed here is itself superseded.
        Superseded(153).Newest = "2675785, 2579274"

        Superseded(154).Nr = 2503820
        Superseded(154).Newest = "2618752"

        Superseded(155).Nr = 2503978
        Superseded(155).Newest = "2661672"

        Superseded(156).Nr = 2504602
        Superseded(156).Newest = "2600907"

        Superseded(157).Nr = 2505146
        Superseded(157).Newest = "2656356"

        Superseded(158).Nr = 2505348
        Superseded(158).Newest = "2617858"

        Superseded(159).Nr = 2505438
        ' A list may hold more than two numbers. This one has three, as do entries 171 and 258.
        ' Nothing here caps the length of Newest or the number of values in it.
        Superseded(159).Newest = "2591500, 2592525, 2665364"

        Superseded(160).Nr = 2505454
        Superseded(160).Newest = "2632149"

        Superseded(161).Nr = 2506212
        Superseded(161).Newest = "2584577"

        Superseded(162).Nr = 2506223
        Superseded(162).Newest = "2661332"

        Superseded(163).Nr = 2506591
        Superseded(163).Newest = "2508120"

        Superseded(164).Nr = 2507119
        Superseded(164).Newest = "2615174"

        Superseded(165).Nr = 2507618
        Superseded(165).Newest = "2555392"

        Superseded(166).Nr = 2507840
        Superseded(166).Newest = "2633205"

        Superseded(167).Nr = 2507938
        Superseded(167).Newest = "2661672"

        Superseded(168).Nr = 2508054
        Superseded(168).Newest = "2601456"

        Superseded(169).Nr = 2508117
        Superseded(169).Newest = "2619234"

        Superseded(170).Nr = 2508272
        Superseded(170).Newest = "2647518"

        Superseded(171).Nr = 2508429
        Superseded(171).Newest = "2536275, 2625434, 2618914"

        Superseded(172).Nr = 2508835
        Superseded(172).Newest = "2647170"

        Superseded(173).Nr = 2509307
        Superseded(173).Newest = "2661332"

        Superseded(174).Nr = 2509553
        Superseded(174).Newest = "2520155"

        Superseded(175).Nr = 2510190
        Superseded(175).Newest = "2519922"

        Superseded(176).Nr = 2510206
        Superseded(176).Newest = "2659440"

        Superseded(177).Nr = 2510389
        Superseded(177).Newest = "2647516"

        Superseded(178).Nr = 2511250
        Superseded(178).Newest = "2584449"

        Superseded(179).Nr = 2511290
        Superseded(179).Newest = "2618574"

        Superseded(180).Nr = 2511305
        Superseded(180).Newest = "2659440, 2675785"

        Superseded(181).Nr = 2511500
        Superseded(181).Newest = "2654363"

        Superseded(182).Nr = 2511962
        Superseded(182).Newest = "2661794"

        Superseded(183).Nr = 2512889
        Superseded(183).Newest = "2659071"

        Superseded(184).Nr = 2514376
        Superseded(184).Newest = "2653810"

        Superseded(185).Nr = 2515325
        Superseded(185).Newest = "2664055"

        Superseded(186).Nr = 2515337
        Superseded(186).Newest = "2681116"

        Superseded(187).Nr = 2515525
        Superseded(187).Newest = "2653030"

        Superseded(188).Nr = 2516405
        Superseded(188).Newest = "2659440"

        Superseded(189).Nr = 2517329
        Superseded(189).Newest = "2586470"

        Superseded(190).Nr = 2518295
        Superseded(190).Newest = "2637070"

        Superseded(191).Nr = 2518928
        Superseded(191).Newest = "2554876"

        Superseded(192).Nr = 2519231
        Superseded(192).Newest = "2681116"

        Superseded(193).Nr = 2519550
        Superseded(193).Newest = "2646168"

        Superseded(194).Nr = 2519644
        Superseded(194).Newest = "2675785"

        Superseded(195).Nr = 2519736
        Superseded(195).Newest = "2675785"

        Superseded(196).Nr = 2519740
        Superseded(196).Newest = "2615592"

        Superseded(197).Nr = 2519949
        Superseded(197).Newest = "2652034"

        Superseded(198).Nr = 2520212
        Superseded(198).Newest = "2659440"

        Superseded(199).Nr = 2520235
        Superseded(199).Newest = "2637197"

        Superseded(200).Nr = 2521220
        Superseded(200).Newest = "2577968"

        Superseded(201).Nr = 2521348
        Superseded(201).Newest = "2666703"

        Superseded(202).Nr = 2522422
        Superseded(202).Newest = "2647169"

        Superseded(203).Nr = 2522461
        Superseded(203).Newest = "2581690"

        Superseded(204).Nr = 2522623
        Superseded(204).Newest = "2675498"

        Superseded(205).Nr = 2522743
        Superseded(205).Newest = "2648397"

        ' Entries 206 and 207 have neighbouring numbers, 2522761 and 2522762, yet different
        ' replacements. Adjacent Nr values imply nothing about a shared replacement.
        Superseded(206).Nr = 2522761
        Superseded(206).Newest = "2646168"

        Superseded(207).Nr = 2522762
        Superseded(207).Newest = "2648397"

        Superseded(208).Nr = 2522766
        Superseded(208).Newest = "2661794"

        Superseded(209).Nr = 2522807
        Superseded(209).Newest = "2646886"

        Superseded(210).Nr = 2523087
        Superseded(210).Newest = "2681116"

        Superseded(211).Nr = 2523881
        Superseded(211).Newest = "2675785"

        Superseded(212).Nr = 2523887
        Superseded(212).Newest = "2675611"

        Superseded(213).Nr = 2523974
        Superseded(213).Newest = "2632816"

        Superseded(214).Nr = 2524249
        Superseded(214).Newest = "2599521"

        Superseded(215).Nr = 2524375
        Superseded(215).Newest = "2641690"

        Superseded(216).Nr = 2524426
        Superseded(216).Newest = "2571621"

        Superseded(217).Nr = 2524668
        Superseded(217).Newest = "2648397"

        Superseded(218).Nr = 2524732
        Superseded(218).Newest = "2675785"

        Superseded(219).Nr = 2525246
        Superseded(219).Newest = "2666484"

        Superseded(220).Nr = 2525332
        Superseded(220).Newest = "2646168"

        Superseded(221).Nr = 2525380
        Superseded(221).Newest = "2616386"

        Superseded(222).Nr = 2525390
        Superseded(222).Newest = "2675785"

        Superseded(223).Nr = 2525694
        Superseded(223).Newest = "2661332"

        Superseded(224).Nr = 2525949
        Superseded(224).Newest = "2661332"

        Superseded(225).Nr = 2526028
        Superseded(225).Newest = "2647753"

        Superseded(226).Nr = 2526385
        Superseded(226).Newest = "2619234"

        Superseded(227).Nr = 2526455
        Superseded(227).Newest = "2665616 / 2641962"

        Superseded(228).Nr = 2526776
        Superseded(228).Newest = "2586470"

        Superseded(229).Nr = 2526870
        Superseded(229).Newest = "2653810"

        Superseded(230).Nr = 2526946
        Superseded(230).Newest = "2566059"

        Superseded(231).Nr = 2526967
        Superseded(231).Newest = "2618535"

        Superseded(232).Nr = 2527496
        Superseded(232).Newest = "2675469"

        Superseded(233).Nr = 2528357
        Superseded(233).Newest = "2654363"

        Superseded(234).Nr = 2528507
        Superseded(234).Newest = "2659440"

        Superseded(235).Nr = 2528614
        Superseded(235).Newest = "2618914"

        Superseded(236).Nr = 2528984
        Superseded(236).Newest = "2621491"

        Superseded(237).Nr = 2529073
        Superseded(237).Newest = "2621491"

        Superseded(238).Nr = 2529406
        Superseded(238).Newest = "2647516"

        Superseded(239).Nr = 2529956
        Superseded(239).Newest = "2624668"

        Superseded(240).Nr = 2530185
        Superseded(240).Newest = "2639505"

        Superseded(241).Nr = 2530309
        ' 2385838 is lower than this entry's Nr 2530309. Nothing in the routine compares the two
        ' numbers, so such entries are stored and sorted like the rest.
        Superseded(241).Newest = "2385838"

        Superseded(242).Nr = 2530453
        Superseded(242).Newest = "2626067"

        Superseded(243).Nr = 2531385
        Superseded(243).Newest = "2656356"

        Superseded(244).Nr = 2531912
        Superseded(244).Newest = "2521923, 2577550"

        Superseded(245).Nr = 2532153
        Superseded(245).Newest = "2639043"

        Superseded(246).Nr = 2532159
        Superseded(246).Newest = "2675625"

        Superseded(247).Nr = 2532445
        ' 2659440 and 2661672 each serve alone as the replacement of many other entries. This
        ' entry names both.
        Superseded(247).Newest = "2659440, 2661672"

        Superseded(248).Nr = 2532459
        Superseded(248).Newest = "2647753"

        Superseded(249).Nr = 2533544
        ' 2665809 appears only in this list, while 2675785 is widely shared. A list can mix common
        ' and one-off replacements.
        Superseded(249).Newest = "2665809, 2675785"

        Superseded(250).Nr = 2533623
        Superseded(250).Newest = "2661672"

        Superseded(251).Nr = 2534111
        Superseded(251).Newest = "2652029"

        ' Entries 252 and 253 both map to 2659440. So do entries 498 and 505, whose Nr values are
        ' higher than that replacement.
        Superseded(252).Nr = 2534356
        Superseded(252).Newest = "2659440"

        Superseded(253).Nr = 2534366
        Superseded(253).Newest = "2659440"

        Superseded(254).Nr = 2534644
        Superseded(254).Newest = "2661672"

        Superseded(255).Nr = 2534985
        Superseded(255).Newest = "2661672"

        ' Entries 256 and 257 share 2633127. Their Nr values, 2535121 and 2535133, stay distinct,
        ' so both survive the sort as separate slots.
        Superseded(256).Nr = 2535121
        Superseded(256).Newest = "2633127"

        Superseded(257).Nr = 2535133
        Superseded(257).Newest = "2633127"

        Superseded(258).Nr = 2536276
        ' Three values again. 2612966 is also the single replacement of entries 50, 327 and 408,
        ' 2646563 that of entries 299, 440 and 461, and 2563210 that of entry 296.
        Superseded(258).Newest = "2612966, 2646563, 2563210"

        Superseded(259).Nr = 2536493
        Superseded(259).Newest = "2624677"

        Superseded(260).Nr = 2536875
        Superseded(260).Newest = "2673977"

        Superseded(261).Nr = 2536989
        Superseded(261).Newest = "2558990"

        Superseded(262).Nr = 2537589
        Superseded(262).Newest = "2647452"

        Superseded(263).Nr = 2537599
        Superseded(263).Newest = "2667241"

        Superseded(264).Nr = 2539635
        Superseded(264).Newest = "2633873"

        Superseded(265).Nr = 2541119
        Superseded(265).Newest = "2545479"

        Superseded(266).Nr = 2542222
        Superseded(266).Newest = "2626067"

        Superseded(267).Nr = 2543367
        Superseded(267).Newest = "2681116"

        Superseded(268).Nr = 2544893
        Superseded(268).Newest = "2554876"

        Superseded(269).Nr = 2545627
        Superseded(269).Newest = "2582203"

        Superseded(270).Nr = 2545635
        Superseded(270).Newest = "2659440"

        Superseded(271).Nr = 2545649
        Superseded(271).Newest = "2665616 / 2641962"

        Superseded(272).Nr = 2545756
        Superseded(272).Newest = "2669522"

        Superseded(273).Nr = 2545850
        Superseded(273).Newest = "2675498"

        Superseded(274).Nr = 2546250
        Superseded(274).Newest = "2648402"

        Superseded(275).Nr = 2546596
        ' 975410 has six digits. As a Newest string it is never a sort key, so its length has no
        ' effect on where this entry is placed.
        Superseded(275).Newest = "975410"

        Superseded(276).Nr = 2546651
        Superseded(276).Newest = "2647753"

        Superseded(277).Nr = 2546706
        Superseded(277).Newest = "2641634"

        Superseded(278).Nr = 2547057
        Superseded(278).Newest = "2675785"

        Superseded(279).Nr = 2547244
        Superseded(279).Newest = "2613988"

        Superseded(280).Nr = 2547257
        Superseded(280).Newest = "2584454"

        Superseded(281).Nr = 2547363
        Superseded(281).Newest = "2674551"

        Superseded(282).Nr = 2547551
        Superseded(282).Newest = "2666703"

        Superseded(283).Nr = 2547752
        Superseded(283).Newest = "2558990"

        Superseded(284).Nr = 2548120
        Superseded(284).Newest = "2549079"

        Superseded(285).Nr = 2548124
        Superseded(285).Newest = "2632149"

        Superseded(286).Nr = 2548145
        Superseded(286).Newest = "2647170"

        Superseded(287).Nr = 2548470
        Superseded(287).Newest = "2647954"

        Superseded(288).Nr = 2549016
        Superseded(288).Newest = "2584449"

        Superseded(289).Nr = 2549036
        Superseded(289).Newest = "2624677"

        Superseded(290).Nr = 2549311
        Superseded(290).Newest = "2647452"

        Superseded(291).Nr = 2549448
        Superseded(291).Newest = "2674551"

        Superseded(292).Nr = 2549472
        Superseded(292).Newest = "2674551"

        Superseded(293).Nr = 2549567
        Superseded(293).Newest = "2661794"

        ' Entries 294 and 295 have consecutive numbers, 2549656 and 2549657, but map to 2647170
        ' and 2647753. The client-only conditional Nr 2549661 is close to them but is a separate
        ' key.
        Superseded(294).Nr = 2549656
        Superseded(294).Newest = "2647170"

        Superseded(295).Nr = 2549657
        Superseded(295).Newest = "2647753"

        Superseded(296).Nr = 2549724
        Superseded(296).Newest = "2563210"

        Superseded(297).Nr = 2549760
        Superseded(297).Newest = "2661672"

        Superseded(298).Nr = 2550569
        Superseded(298).Newest = "2586470"

        Superseded(299).Nr = 2550581
        Superseded(299).Newest = "2646563"

        Superseded(300).Nr = 2550631
        Superseded(300).Newest = "2659440"

        Superseded(301).Nr = 2550719
        Superseded(301).Newest = "2647170"

        Superseded(302).Nr = 2550766
        Superseded(302).Newest = "2581719"

        Superseded(303).Nr = 2550886
        Superseded(303).Newest = "2674551"

        Superseded(304).Nr = 2550894
        Superseded(304).Newest = "2674551"

        Superseded(305).Nr = 2550944
        Superseded(305).Newest = "2581608"

        Superseded(306).Nr = 2550978
        Superseded(306).Newest = "2647409"

        Superseded(307).Nr = 2551127
        Superseded(307).Newest = "2584454"

        Superseded(308).Nr = 2551503
        Superseded(308).Newest = "2653810"

        Superseded(309).Nr = 2552033
        Superseded(309).Newest = "2618914"

        Superseded(310).Nr = 2552040
        Superseded(310).Newest = "2674551"

        Superseded(311).Nr = 2553549
        Superseded(311).Newest = "2675785"

        Superseded(312).Nr = 2553771
        Superseded(312).Newest = "2581608"

        Superseded(313).Nr = 2554414
        Superseded(313).Newest = "2662672"

        Superseded(314).Nr = 2554629
        Superseded(314).Newest = "2630429"

        Superseded(315).Nr = 2554634
        Superseded(315).Newest = "2630434"

        Superseded(316).Nr = 2554636
        Superseded(316).Newest = "2630436"

        ' 2554637 follows the pattern of the three entries before it, but its replacement 2630445
        ' has no counterpart among the conditional entries. The same replacement is given to
        ' entries 349 and 504.
        Superseded(317).Nr = 2554637
        Superseded(317).Newest = "2630445"

        Superseded(318).Nr = 2554746
        Superseded(318).Newest = "2665875"

        Superseded(319).Nr = 2554766
        ' 2459530 is lower than this Nr 2554766. Such entries are kept like any other, placed by
        ' Nr alone.
        Superseded(319).Newest = "2459530"

        Superseded(320).Nr = 2555129
        Superseded(320).Newest = "2626067"

        Superseded(321).Nr = 2555258
        Superseded(321).Newest = "2647954"

        Superseded(322).Nr = 2555917
        Superseded(322).Newest = "2661332"

        Superseded(323).Nr = 2556230
        ' 2548133 is lower than this entry's Nr 2556230, another case where the replacement number
        ' precedes the update it replaces.
        Superseded(323).Newest = "2548133"

        Superseded(324).Nr = 2556532
        Superseded(324).Newest = "2659440"

        Superseded(325).Nr = 2556903
        Superseded(325).Newest = "2626067"

        Superseded(326).Nr = 2560088
        Superseded(326).Newest = "2646168"

        Superseded(327).Nr = 2560452
        Superseded(327).Newest = "2612966"

        Superseded(328).Nr = 2560758
        Superseded(328).Newest = "2646168"

        Superseded(329).Nr = 2561285
        Superseded(329).Newest = "2653810"

        Superseded(330).Nr = 2561708
        Superseded(330).Newest = "2665362"

        Superseded(331).Nr = 2562433
        Superseded(331).Newest = "2639505"

        Superseded(332).Nr = 2562485
        Superseded(332).Newest = "2647170"

        Superseded(333).Nr = 2562672
        Superseded(333).Newest = "2617878"

        Superseded(334).Nr = 2562937
        Superseded(334).Newest = "2647518"

        Superseded(335).Nr = 2563214
        Superseded(335).Newest = "2647954"

        Superseded(336).Nr = 2563894
        Superseded(336).Newest = "2675785"

        Superseded(337).Nr = 2563953
        Superseded(337).Newest = "2675625"

        Superseded(338).Nr = 2564236
        Superseded(338).Newest = "2659440"

        Superseded(339).Nr = 2566191
        Superseded(339).Newest = "2584454"

        Superseded(340).Nr = 2566205
        Superseded(340).Newest = "2659440"

        Superseded(341).Nr = 2566230
        Superseded(341).Newest = "2665875"

        Superseded(342).Nr = 2566584
        Superseded(342).Newest = "2614451"

        Superseded(343).Nr = 2566651
        Superseded(343).Newest = "2667241"

        Superseded(344).Nr = 2567053
        Superseded(344).Newest = "2661332"

        Superseded(345).Nr = 2567680
        Superseded(345).Newest = "2661672"

        Superseded(346).Nr = 2568041
        Superseded(346).Newest = "2659440"

        Superseded(347).Nr = 2568088
        Superseded(347).Newest = "2586470"

        Superseded(348).Nr = 2568409
        Superseded(348).Newest = "2636613"

        Superseded(349).Nr = 2569109
        Superseded(349).Newest = "2630445"

        Superseded(350).Nr = 2569339
        Superseded(350).Newest = "2664446"

        Superseded(351).Nr = 2569391
        Superseded(351).Newest = "2675785"

        Superseded(352).Nr = 2569588
        ' 2600907 is also the single replacement of entry 156, so two entries name it.
        Superseded(352).Newest = "2637518, 2600907"

        Superseded(353).Nr = 2570170
        Superseded(353).Newest = "2675785"

        Superseded(354).Nr = 2570791
        Superseded(354).Newest = "2681116"

        Superseded(355).Nr = 2571011
        Superseded(355).Newest = "2672484"

        Superseded(356).Nr = 2571388
        Superseded(356).Newest = "2661332"

        Superseded(357).Nr = 2571564
        Superseded(357).Newest = "2618574"

        Superseded(358).Nr = 2572077
        Superseded(358).Newest = "2669522"

        Superseded(359).Nr = 2574501
        Superseded(359).Newest = "2584449"

        Superseded(360).Nr = 2575077
        Superseded(360).Newest = "2666390"

        Superseded(361).Nr = 2575625
        Superseded(361).Newest = "2674551"

        Superseded(362).Nr = 2577795
        ' 2579274 again. Together with entries 6, 153 and 384, this entry points to a number that
        ' has its own x64-only entry.
        Superseded(362).Newest = "2579274"

        Superseded(363).Nr = 2578113
        Superseded(363).Newest = "2637197"

        Superseded(364).Nr = 2578133
        Superseded(364).Newest = "2649422"

        Superseded(365).Nr = 2578159
        Superseded(365).Newest = "2616386"

        Superseded(366).Nr = 2578764
        Superseded(366).Newest = "2661332"

        Superseded(367).Nr = 2578963
        Superseded(367).Newest = "2633200"

        Superseded(368).Nr = 2579052
        Superseded(368).Newest = "2637197"

        Superseded(369).Nr = 2579362
        Superseded(369).Newest = "2624677"

        Superseded(370).Nr = 2579381
        Superseded(370).Newest = "2648397"

        Superseded(371).Nr = 2579729
        Superseded(371).Newest = "2664375"

        Superseded(372).Nr = 2580119
        Superseded(372).Newest = "2589015"

        Superseded(373).Nr = 2580164
        Superseded(373).Newest = "2675625"

        Superseded(374).Nr = 2580346
        Superseded(374).Newest = "2636613"

        Superseded(375).Nr = 2580360
        Superseded(375).Newest = "2674551"

        Superseded(376).Nr = 2580442
        Superseded(376).Newest = "2653030"

        Superseded(377).Nr = 2580503
        Superseded(377).Newest = "2665616 / 2641962"

        Superseded(378).Nr = 2581464
        ' 2496290 is lower than the Nr 2581464, but it is stored unchanged as text like every
        ' other replacement.
        Superseded(378).Newest = "2496290"

        Superseded(379).Nr = 2581582
        Superseded(379).Newest = "2661332"

        Superseded(380).Nr = 2581613
        Superseded(380).Newest = "2584454"

        Superseded(381).Nr = 2582103
        ' 2607496 is the replacement of entries 381, 398 and 406. It is also the replacement of
        ' the conditional 2159360 entry when Foundation_is_x86 is False, and of the x64-only
        ' 2503351 entry.
        Superseded(381).Newest = "2607496"

        Superseded(382).Nr = 2582112
        Superseded(382).Newest = "2639077"

        Superseded(383).Nr = 2582172
        Superseded(383).Newest = "2648397"

        Superseded(384).Nr = 2582260
        Superseded(384).Newest = "2579274"

        Superseded(385).Nr = 2582281
        Superseded(385).Newest = "2675785"

        Superseded(386).Nr = 2582284
        Superseded(386).Newest = "2675785"

        Superseded(387).Nr = 2583244
        ' 2582203 is lower than this Nr 2583244. It is also the replacement of entries 269 and
        ' 480, both with Nr values above it.
        Superseded(387).Newest = "2582203"

        Superseded(388).Nr = 2583905
        Superseded(388).Newest = "2614451"

        Superseded(389).Nr = 2584146
        Superseded(389).Newest = "2636056"

        Superseded(390).Nr = 2584874
        Superseded(390).Newest = "2624677"

        Superseded(391).Nr = 2585233
        Superseded(391).Newest = "2661332"

        Superseded(392).Nr = 2585542
        ' The first value, 2675498, is also the replacement given to the conditional 2674100
        ' entry, which is added on systems that are neither servers nor have RSAT installed.
        Superseded(392).Newest = "2675498, 2654875"

        Superseded(393).Nr = 2585853
        Superseded(393).Newest = "2648397"

        Superseded(394).Nr = 2586946
        Superseded(394).Newest = "2647170"

        Superseded(395).Nr = 2587473
        Superseded(395).Newest = "2661332"

        Superseded(396).Nr = 2588516
        Superseded(396).Newest = "2675785"

        Superseded(397).Nr = 2589986
        Superseded(397).Newest = "2599521"

        Superseded(398).Nr = 2590030
        Superseded(398).Newest = "2607496"

        Superseded(399).Nr = 2590443
        Superseded(399).Newest = "2659440"

        Superseded(400).Nr = 2591373
        Superseded(400).Newest = "2667241"

        Superseded(401).Nr = 2592339
        Superseded(401).Newest = "2666484"

        Superseded(402).Nr = 2592546
        Superseded(402).Newest = "2659440"

        Superseded(403).Nr = 2593591
        Superseded(403).Newest = "2618752"

        Superseded(404).Nr = 2598526
        Superseded(404).Newest = "2632816"

        Superseded(405).Nr = 2598773
        Superseded(405).Newest = "2669522"

        Superseded(406).Nr = 2599538
        Superseded(406).Newest = "2607496"

        Superseded(407).Nr = 2600333
        Superseded(407).Newest = "2652984"

        Superseded(408).Nr = 2601014
        Superseded(408).Newest = "2612966"

        Superseded(409).Nr = 2601517
        Superseded(409).Newest = "2636591"

        Superseded(410).Nr = 2601626
        Superseded(410).Newest = "2665616 / 2641962"

        Superseded(411).Nr = 2603262
        Superseded(411).Newest = "2642947"

        Superseded(412).Nr = 2604066
        Superseded(412).Newest = "2636613"

        Superseded(413).Nr = 2604141
        Superseded(413).Newest = "2669522"

        Superseded(414).Nr = 2604201
        Superseded(414).Newest = "2663685"

        Superseded(415).Nr = 2605597
        Superseded(415).Newest = "2675469"

        Superseded(416).Nr = 2605692
        Superseded(416).Newest = "2627272"

        Superseded(417).Nr = 2606025
        Superseded(417).Newest = "2639032"

        Superseded(418).Nr = 2607576
        Superseded(418).Newest = "2646168"

        Superseded(419).Nr = 2607712
        Superseded(419).Newest = "2641690"

        Superseded(420).Nr = 2607930
        Superseded(420).Newest = "2634328"

        Superseded(421).Nr = 2608694
        ' 2587660 is lower than this Nr 2608694. This is one more replacement that precedes its Nr
        ' numerically.
        Superseded(421).Newest = "2587660"

        Superseded(422).Nr = 2614022
        Superseded(422).Newest = "2647954"

        Superseded(423).Nr = 2614122
        Superseded(423).Newest = "2662288"

        Superseded(424).Nr = 2614136
        Superseded(424).Newest = "2648397"

        Superseded(425).Nr = 2614956
        Superseded(425).Newest = "2673977"

        Superseded(426).Nr = 2615128
        Superseded(426).Newest = "2646168"

        Superseded(427).Nr = 2615763
        Superseded(427).Newest = "2621491"

        Superseded(428).Nr = 2615847
        Superseded(428).Newest = "2664375"

        Superseded(429).Nr = 2616514
        Superseded(429).Newest = "2674551"

        Superseded(430).Nr = 2616676
        Superseded(430).Newest = "2641690"

        Superseded(431).Nr = 2616776
        Superseded(431).Newest = "2647170"

        Superseded(432).Nr = 2616861
        Superseded(432).Newest = "2647170"

        Superseded(433).Nr = 2616864
        Superseded(433).Newest = "2632816"

        Superseded(434).Nr = 2616886
        Superseded(434).Newest = "2665616 / 2641962"

        Superseded(435).Nr = 2617058
        Superseded(435).Newest = "2646168"

        ' Entries 436, 437 and 438 in a row all map to 2661332, one of the most widely shared
        ' replacements in the table.
        Superseded(436).Nr = 2617115
        Superseded(436).Newest = "2661332"

        Superseded(437).Nr = 2617202
        Superseded(437).Newest = "2661332"

        Superseded(438).Nr = 2617657
        Superseded(438).Newest = "2661332"

        Superseded(439).Nr = 2617687
        Superseded(439).Newest = "2648397"

        Superseded(440).Nr = 2618096
        Superseded(440).Newest = "2646563"

        Superseded(441).Nr = 2618190
        ' 2618914 is the replacement of this entry and of several others. Entry 441's Nr, 2618190,
        ' is a different number, even though its first digits match.
        Superseded(441).Newest = "2618914"

        Superseded(442).Nr = 2618425
        Superseded(442).Newest = "2634328"

        Superseded(443).Nr = 2618451
        Superseded(443).Newest = "2647518"

        Superseded(444).Nr = 2618837
        Superseded(444).Newest = "2661332"

        Superseded(445).Nr = 2618982
        Superseded(445).Newest = "2646735"

        Superseded(446).Nr = 2619041
        Superseded(446).Newest = "2661332"

        Superseded(447).Nr = 2619256
        Superseded(447).Newest = "2627272"

        Superseded(448).Nr = 2619572
        Superseded(448).Newest = "2663352"

        Superseded(449).Nr = 2619880
        Superseded(449).Newest = "912706"

        Superseded(450).Nr = 2620393
        Superseded(450).Newest = "2584449"

        Superseded(451).Nr = 2620656
        Superseded(451).Newest = "2647753"

        Superseded(452).Nr = 2621067
        Superseded(452).Newest = "2675785"

        Superseded(453).Nr = 2621146
        Superseded(453).Newest = "2665616 / 2641962"

        Superseded(454).Nr = 2622136
        Superseded(454).Newest = "2624677"

        Superseded(455).Nr = 2622802
        Superseded(455).Newest = "2653810"

        Superseded(456).Nr = 2624641
        ' 2524478 is lower than this Nr 2624641. Like every such case here, the entry is kept and
        ' placed by its Nr.
        Superseded(456).Newest = "2524478"

        Superseded(457).Nr = 2624899
        Superseded(457).Newest = "2647516"

        Superseded(458).Nr = 2627007
        Superseded(458).Newest = "2647954"

        Superseded(459).Nr = 2627052
        Superseded(459).Newest = "2632149"

        Superseded(460).Nr = 2627484
        ' Nr 2627484 and Newest 2627489 differ only in the last digit. They are separate numbers,
        ' and a slip in either would silently point at a different update.
        Superseded(460).Newest = "2627489"

        Superseded(461).Nr = 2628582
        Superseded(461).Newest = "2646563"

        Superseded(462).Nr = 2632472
        Superseded(462).Newest = "2674913"

        Superseded(463).Nr = 2633171
        Superseded(463).Newest = "2659440"

        Superseded(464).Nr = 2633952
        Superseded(464).Newest = "2681116"

        Superseded(465).Nr = 2635038
        Superseded(465).Newest = "2665364"

        Superseded(466).Nr = 2635217
        Superseded(466).Newest = "2654428"

        Superseded(467).Nr = 2635732
        Superseded(467).Newest = "2641634"

        Superseded(468).Nr = 2637230
        Superseded(468).Newest = "2646168"

        Superseded(469).Nr = 2637530
        Superseded(469).Newest = "2649672"

        Superseded(470).Nr = 2637692
        Superseded(470).Newest = "2619234"

        Superseded(471).Nr = 2639164
        Superseded(471).Newest = "2640130"

        Superseded(472).Nr = 2639308
        Superseded(472).Newest = "2659440"

        Superseded(473).Nr = 2639417
        Superseded(473).Newest = "2661332"

        Superseded(474).Nr = 2639793
        Superseded(474).Newest = "2675785"

        Superseded(475).Nr = 2639824
        Superseded(475).Newest = "2675785"

        Superseded(476).Nr = 2641653
        Superseded(476).Newest = "2661332"

        Superseded(477).Nr = 2643185
        Superseded(477).Newest = "2656356"

        Superseded(478).Nr = 2643882
        Superseded(478).Newest = "2659440"

        Superseded(479).Nr = 2644042
        Superseded(479).Newest = "2674100"

        Superseded(480).Nr = 2644615
        ' 2582203 also appears on entries 269 and 387. All three map to a number lower than their
        ' Nr.
        Superseded(480).Newest = "2582203"

        Superseded(481).Nr = 2645609
        Superseded(481).Newest = "2665364"

        Superseded(482).Nr = 2645611
        Superseded(482).Newest = "2661332"

        Superseded(483).Nr = 2646761
        Superseded(483).Newest = "2654363"

        Superseded(484).Nr = 2647401
        ' Both values here also serve alone elsewhere: 2646168 on entries such as 108 and 193, and
        ' 2647954 on entries such as 49 and 83.
        Superseded(484).Newest = "2646168, 2647954"

        Superseded(485).Nr = 2648326
        Superseded(485).Newest = "2647170"

        Superseded(486).Nr = 2648385
        Superseded(486).Newest = "2674551"

        Superseded(487).Nr = 2649107
        Superseded(487).Newest = "2675625"

        Superseded(488).Nr = 2649868
        Superseded(488).Newest = "2663352"

        Superseded(489).Nr = 2649905
        ' 2665362 is also the single replacement of entry 330, and 2675611 that of entries 78, 212
        ' and 503.
        Superseded(489).Newest = "2665362, 2675611"

        Superseded(490).Nr = 2651992
        Superseded(490).Newest = "2667241"

        Superseded(491).Nr = 2652013
        Superseded(491).Newest = "2674551"

        Superseded(492).Nr = 2654347
        Superseded(492).Newest = "2675469"

        Superseded(493).Nr = 2654852
        Superseded(493).Newest = "2675785"

        Superseded(494).Nr = 2655087
        Superseded(494).Newest = "2675785"

        Superseded(495).Nr = 2655960
        Superseded(495).Newest = "2647170"

        Superseded(496).Nr = 2656692
        Superseded(496).Newest = "2661332"

        Superseded(497).Nr = 2657025
        Superseded(497).Newest = "2681116"

        Superseded(498).Nr = 2660114
        ' 2659440 is lower than this Nr 2660114. Entry 505 repeats the same pattern with Nr
        ' 2667227.
        Superseded(498).Newest = "2659440"

        Superseded(499).Nr = 2660465
        Superseded(499).Newest = "2661332"

        Superseded(500).Nr = 2661010
        Superseded(500).Newest = "2675785"

        Superseded(501).Nr = 2661530
        Superseded(501).Newest = "2666703"

        Superseded(502).Nr = 2661663
        Superseded(502).Newest = "2664408"

        Superseded(503).Nr = 2663418
        Superseded(503).Newest = "2675611"

        Superseded(504).Nr = 2664313
        ' 2630445 is lower than this Nr 2664313. It is the third entry mapping to 2630445, after
        ' entries 317 and 349.
        Superseded(504).Newest = "2630445"

        Superseded(505).Nr = 2667227
        Superseded(505).Newest = "2659440"

        Superseded(506).Nr = 2672277
        ' Nr 2672277 maps to 2682616, which no other entry in the table names.
        Superseded(506).Newest = "2682616"

        ' This is the last fixed entry. Adding one after it means using index 508, raising the 507
        ' in the count reset below, and making sure Superseded still has room for the larger
        ' maximum. Among the fixed entries, no replacement number is itself listed as an Nr. The
        ' chains described further down come only from conditional entries.
        Superseded(507).Nr = 2673129
        Superseded(507).Newest = "2674551"

        ' AnzSuperseded is reset here to the highest fixed slot, so it must equal the last fixed
        ' index above. A fixed entry added at 508 without raising this number would be overwritten
        ' by the first conditional entry below. The reset also makes the routine repeatable: a
        ' second call starts counting again from 507 instead of piling more entries on top.
        ' Entries that an earlier call left above the new count stay in the array, outside the
        ' counted range.
        AnzSuperseded = 507

        ' Each of the three handled values adds the same three update numbers, each time with a
        ' different replacement. Any other value of FoundationTypeInp adds none of them. The
        ' replacements 2630429, 2630434 and 2630436 are the same ones given to the fixed entries
        ' 2554629, 2554634 and 2554636.
        Select Case FoundationTypeInp

            ' Only one Case can match, so this block adds either three entries or none.
            ' FoundationTypeInp is compared with SBS2011, WHS2011 and WSS2008 in turn.
            Case SBS2011
                ' AnzSuperseded always names the last filled slot, so it is raised before each
                ' write. With SBS2011 the count goes from 507 to 510, and the three entries fill
                ' slots 508, 509 and 510.
                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2569105
                Superseded(AnzSuperseded).Newest = "2630429"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2609442
                Superseded(AnzSuperseded).Newest = "2630429"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2663957
                Superseded(AnzSuperseded).Newest = "2630429"

            Case WHS2011
                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2569105
                Superseded(AnzSuperseded).Newest = "2630434"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2609442
                Superseded(AnzSuperseded).Newest = "2630434"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2663957
                Superseded(AnzSuperseded).Newest = "2630434"

            Case WSS2008
                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2569105
                Superseded(AnzSuperseded).Newest = "2630436"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2609442
                Superseded(AnzSuperseded).Newest = "2630436"

                AnzSuperseded += 1
                Superseded(AnzSuperseded).Nr = 2663957
                Superseded(AnzSuperseded).Newest = "2630436"

        End Select

        ' Exactly one 2159360 entry is always added; only its replacement depends on the
        ' architecture flag.
        If Foundation_is_x86 Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2159360
            ' 2503351 gets an Nr entry of its own only when Foundation_is_x64 is True. If both
            ' architecture flags are True, this replacement leads on to 2607496.
            Superseded(AnzSuperseded).Newest = "2503351"
        Else
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2159360
            ' This branch also runs when neither architecture flag is True, because the test looks
            ' only at Foundation_is_x86.
            Superseded(AnzSuperseded).Newest = "2607496"
        End If

        ' Exactly one 2425227 entry is added either way. When
        ' Foundation_is_Domain_Controller_Possible is False it lists 2029058 as well as 2566059;
        ' otherwise it lists only 2566059.
        If Foundation_is_Domain_Controller_Possible = False Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2425227
            Superseded(AnzSuperseded).Newest = "2029058, 2566059"

        Else
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2425227
            ' On these systems 2566059 alone is the replacement, the same one fixed entry 2526946
            ' has, so both updates point to one number.
            Superseded(AnzSuperseded).Newest = "2566059"

        End If

        ' 2549661 gets an entry only when Foundation_is_Client is True; on other systems a lookup
        ' of that number finds nothing in this table.
        If Foundation_is_Client Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2549661
            ' 2619234 is shared with several fixed entries, among them 2457402, 2492702 and
            ' 2637692. This entry uses it as well when Foundation_is_Client is True.
            Superseded(AnzSuperseded).Newest = "2619234"
        End If

        ' 2503351 is the replacement given to 2159360 when Foundation_is_x86 is True. Here it
        ' becomes an Nr with its own replacement, 2607496, which is also what 2159360 maps to
        ' whenever Foundation_is_x86 is False.
        If Foundation_is_x64 Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2503351
            ' With both x86 and x64 True, 2159360 maps to 2503351, and this entry maps that on to
            ' 2607496. With only x64 True, 2159360 already maps to 2607496, and no other entry
            ' names 2503351.
            Superseded(AnzSuperseded).Newest = "2607496"
        End If

        ' 2579274 is the Newest of several fixed entries (975212, 2503665, 2577795 and 2582260).
        ' When Foundation_is_x64 is True, those entries therefore point to an update that has a
        ' replacement of its own. A Newest value is not guaranteed to be the end of a chain.
        If Foundation_is_x64 Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2579274
            ' 2645640 appears only here. On x64 systems it becomes the end of the chain that
            ' starts at the fixed entries naming 2579274.
            Superseded(AnzSuperseded).Newest = "2645640"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2647841
            ' No entry in this routine names 2647841 as a replacement. It is an x64-only mapping
            ' to 2603469, added alongside 2579274.
            Superseded(AnzSuperseded).Newest = "2603469"
        End If

        ' The empty Then branch means the 2674100 entry is added only when the system is neither a
        ' server nor has RSAT installed. 2674100 is also the Newest of fixed entry 2644042, so on
        ' those systems that replacement is itself replaced by 2675498.
        If Foundation_is_Server Or RSAT_is_installed Then
        Else
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2674100
            ' 2675498 is also the replacement of fixed entries 2416849, 2522623 and 2545850, and
            ' it leads the list on 2585542.
            Superseded(AnzSuperseded).Newest = "2675498"
        End If

        ' The slash placeholder resolved below chooses between the same two numbers, 2641962 and
        ' 2665616. It decides by Foundation_is_Client, whereas this entry decides by
        ' Foundation_is_Server.
        If Foundation_is_Server Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2641962
            ' On a system flagged as both server and client, the placeholder entries resolve to
            ' 2641962, and this entry then maps 2641962 on to 2665616.
            Superseded(AnzSuperseded).Newest = "2665616"
        End If

        ' These locals serve only the sorting stage. SortKeys is Long to match the Nr field, and
        ' SortIndex holds 1-based slot numbers that travel with the keys.
        Dim SortKeys() As Long
        Dim SortIndex() As Long
        Dim SortedList() As Super
        Dim EntryPos As Integer
        Dim KeyPos As Integer
        Dim SortPos As Integer
        Dim CopyPos As Integer

        ' This pass must run after every entry that uses the slash form has been added, because
        ' entries appended after the loop are not visited. The 2618669 entry below comes later, so
        ' it spells out its replacements directly instead of using the slash form.
        For EntryPos = 1 To AnzSuperseded
            ' The match is exact. Only this precise text, including the spaces around the slash,
            ' is resolved; any other spelling passes through unchanged as a literal Newest value.
            ' Clients get 2641962 and every other system gets 2665616. For example, entry 38 (Nr
            ' 2413670) ends up with Newest "2641962" on a client.
            If Superseded(EntryPos).Newest = "2665616 / 2641962" Then
                ' Only Foundation_is_Client decides here. A system flagged as a server but not as
                ' a client gets 2665616, which matches the replacement of the server-only 2641962
                ' entry added above.
                If Foundation_is_Client Then
                    ' Clients get the number that the server-only 2641962 entry treats as
                    ' superseded. On a system with both flags set, the resolved value therefore
                    ' leads on to 2665616.
                    Superseded(EntryPos).Newest = "2641962"
                Else
                    ' Every non-client system, server or not, gets 2665616 here.
                    Superseded(EntryPos).Newest = "2665616"
                End If
            End If
        Next

        ' Server status is tested first, so on a server ADLDS_is_installed is not consulted. Every
        ' branch adds exactly one 2618669 entry. The branches differ only in the list, and 2641192
        ' appears in all three.
        If Foundation_is_Server Then
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2618669
            ' On a server, the list names 2665616, the same number the slash placeholder becomes
            ' on non-client systems.
            Superseded(AnzSuperseded).Newest = "2665616, 2641192"
        ElseIf ADLDS_is_installed Then
            ' Reached only on non-servers. Here the ADLDS flag selects a list with 2641962, the
            ' value the slash placeholder becomes on clients.
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2618669
            Superseded(AnzSuperseded).Newest = "2641962, 2641192"
        Else
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2618669
            Superseded(AnzSuperseded).Newest = "2641192"
        End If

        ' Whichever branch runs, five entries are appended with replacement 2647516. The order in
        ' which they are appended carries no meaning, because the table is sorted by Nr at the
        ' end.
        If Not IE9_is_installed Then
            ' Without IE9, the five entries are appended with 2530548 last, whereas the other
            ' branch appends it first. Either way they take the next five slots after the 2618669
            ' entry.
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2559049
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2569126
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2586448
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2618444
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2530548
            Superseded(AnzSuperseded).Newest = "2647516"
        Else
            ' Worked count for an x64 server that is not a client and matches no Case: 507, plus
            ' 2159360, 2425227, 2503351, two x64 entries, 2641962 and 2618669, gives 514. This
            ' branch then brings it to 519.
            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2530548
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2559049
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2569126
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2586448
            Superseded(AnzSuperseded).Newest = "2647516"

            AnzSuperseded += 1
            Superseded(AnzSuperseded).Nr = 2618444
            Superseded(AnzSuperseded).Newest = "2647516"
        End If

        ' The key and index arrays are 0-based with AnzSuperseded elements, while the table itself
        ' is 1-based. SortedList gets one extra element so it can use the same 1-based positions
        ' as Superseded; its slot 0 stays unused. AnzSuperseded is at least 515 at this point, so
        ' these arrays are never empty. That count is the 507 fixed entries plus eight that are
        ' always added: one 2159360, one 2425227, one 2618669 and five browser-related entries.
        ReDim SortKeys(AnzSuperseded - 1)
        ' For that 519-entry example, SortKeys and SortIndex run from 0 to 518, and SortedList
        ' from 0 to 519.
        ReDim SortIndex(AnzSuperseded - 1)
        ' SortedList uses the same Super structure as the table, so whole entries can be assigned
        ' into it during the reorder loop.
        ReDim SortedList(AnzSuperseded)

        ' For example, with 520 entries SortKeys(0) holds the Nr of slot 1 and SortIndex(0) holds
        ' 1, while SortKeys(519) and SortIndex(519) describe slot 520. Sorting slot numbers
        ' instead of whole entries lets Array.Sort work on plain numbers.
        For KeyPos = 0 To AnzSuperseded - 1
            ' Reading from KeyPos + 1 skips slot 0, so its Nr of 1 never enters the sort and
            ' cannot be pulled into the counted range.
            SortKeys(KeyPos) = Superseded(KeyPos + 1).Nr
            ' Slot numbers are stored as Long so they pair with the Long keys. The reorder loop
            ' narrows them back with CInt.
            SortIndex(KeyPos) = KeyPos + 1
        Next

        ' Array.Sort with two arrays orders the keys ascending and moves each index along with its
        ' key. SortIndex therefore ends up listing the original 1-based slots in update-number
        ' order. The sort is not stable, and nothing here checks for repeated Nr values. If a
        ' conditional entry ever repeated a fixed Nr, both entries would be kept and their
        ' relative order afterward would not be defined.
        Array.Sort(SortKeys, SortIndex)

        ' The reordered entries go into a separate buffer first. Writing straight back into
        ' Superseded would overwrite slots that later positions still need to read.
        For SortPos = 1 To AnzSuperseded
            ' SortIndex(SortPos - 1) is the original slot of the entry that belongs at position
            ' SortPos. The -1 here and the +1 above convert between the 0-based sort arrays and
            ' the 1-based table. CInt narrows the Long slot number back to an array index; slot
            ' counts here are far below the Integer limit.
            SortedList(SortPos) = Superseded(CInt(SortIndex(SortPos - 1)))
        Next

        ' Only slots 1 to AnzSuperseded are replaced, so slot 0 and anything beyond the count keep
        ' their previous contents. After this loop the counted part of the table is in ascending
        ' Nr order.
        For CopyPos = 1 To AnzSuperseded
            ' Super is a structure, so each assignment copies both fields into the table slot.
            ' After this loop the table no longer depends on SortedList, which ends with the
            ' routine.
            Superseded(CopyPos) = SortedList(CopyPos)
        Next

    End Sub

End Module

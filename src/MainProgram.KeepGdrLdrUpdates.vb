Partial Module MainProgram


    ''' <summary>
    ''' IE9_is_installed and Foundation_is_x64 must be set before this runs. The array must already
    ''' have room for up to 15 slots (0 to 14), since it is not sized here.
    ''' </summary>
    Public Sub Get_GDR_Updates_to_keep()
        ' Includes:
        ' I) Updates to keep for FROM R2 to SP1
        ' 1)	Base Source products from R2 to SP1
        GDR_Updates_to_Keep(0) = 1                                              ' Do not forget the Common files just in case
        GDR_Updates_to_Keep(1) = 2545698                                        ' KB2545698 Update for Microsoft Office Source Server 2007 Service Pack 2 (SP2)
        GDR_Updates_to_Keep(2) = 2644615                                        ' KB2644615 Update for Microsoft Office Source Server 2007 Service Pack 2 (SP2)
        GDR_Updates_to_Keep(3) = 2446710                                        ' April 2010 Cumulative Update for Microsoft Office Source Server 2007 (SP2)
        ' 2) Source Foundation
        GDR_Updates_to_Keep(4) = 2633873                                        ' June 2010 Cumulative Update for Microsoft Office Source Foundation 2007 (SP2)
        ' 3) Additionnal components to Source Foundation
        GDR_Updates_to_Keep(5) = 2656356                                        ' Security Update for Microsoft Office Source Server 2007 Service Pack 2 
        GDR_Updates_to_Keep(6) = 2619339                                        ' February 2010 Cumulative Update for Microsoft Office Source Server 2007 (SP2)
        ' 4) Source Server
        GDR_Updates_to_Keep(7) = 2547666                                        ' Update for Microsoft Source Server 2007 Service Pack 2 (SP2)
        ' 5) Office Web Components
        GDR_Updates_to_Keep(8) = 2639308                                        ' January 2011 Cumulative Update for Microsoft Office Web Components

        ' II) Updates to keep for SP1 Only
        ' 1) Office 2007
        GDR_Updates_to_Keep(9) = 2667402                                        ' SP1 In a few case also
        ' 2) Sharepoint recent cumulative ro rollup updates
        GDR_Updates_to_Keep(10) = 2621440                                       ' Cumulative update package of 2010 Server now in use and up to date for SBS 2011 with SP1
        GDR_Updates_to_Keep(11) = 2665364                                       ' June 2011 Cumulative Update for Microsoft Sharepoint Source Server 2007 (SP2).

        ' Slots 1 to 11 are filled above.
        NumberOfGDR_Updates_to_Keep = 11

        ' Just to take care of the one which may be or not present
        If IE9_is_installed = False Then
            ' Each optional entry first bumps the count, then writes into the new last slot.
            NumberOfGDR_Updates_to_Keep = NumberOfGDR_Updates_to_Keep + 1
            GDR_Updates_to_Keep(NumberOfGDR_Updates_to_Keep) = 2510531          'MS11-037 Security Update for Microsoft Source Server 2007 Service Pack 2 (SP2)
        End If

        If Foundation_is_x64 Then
            NumberOfGDR_Updates_to_Keep = NumberOfGDR_Updates_to_Keep + 1
            GDR_Updates_to_Keep(NumberOfGDR_Updates_to_Keep) = 2603229        'May 2010 Cumulative Update for Microsoft Office Source Foundation 2007 (SP2)
            NumberOfGDR_Updates_to_Keep = NumberOfGDR_Updates_to_Keep + 1
            GDR_Updates_to_Keep(NumberOfGDR_Updates_to_Keep) = 2556532        'Sharepoint additional files
        Else
            NumberOfGDR_Updates_to_Keep = NumberOfGDR_Updates_to_Keep + 1
            GDR_Updates_to_Keep(NumberOfGDR_Updates_to_Keep) = 2633171        'MS10-057 Security Update for Microsoft Office Source Foundation 2007 (SP2)
        End If

        ' Sorts only slots 1 to N, so the 1 in slot 0 stays first; N is both the last index and
        ' the count. For example, with IE9 absent and x64 set, N is 11 + 1 + 2 = 14.
        Array.Sort(GDR_Updates_to_Keep, 1, NumberOfGDR_Updates_to_Keep)
    End Sub
    ''' <summary>
    ''' LDR_Updates_to_Keep needs at least 2 slots. Slot 0 again holds 1 outside the sorted range.
    ''' </summary>
    Public Sub Get_LDR_Updates_to_keep()

        ' None for SP1 !

        LDR_Updates_to_Keep(0) = 1                                                   ' Do not forget the Common files just in case
        LDR_Updates_to_Keep(1) = 2478662                                             ' KB2478662 Update for Microsoft Sharepoint Server 2007 Service Pack 2 (SP2)
        NumberOfLDR_Updates_to_Keep = 1

        Array.Sort(LDR_Updates_to_Keep, 1, NumberOfLDR_Updates_to_Keep)
    End Sub

End Module

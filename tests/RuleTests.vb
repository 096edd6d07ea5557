''' <summary>The rules the comparison rests on, called directly.</summary>
Public Class RuleTests
    ''' <summary>
    ''' Builds a package as the rules see it, with Version parsed from the text by Get_Version.
    ''' </summary>
    Private Shared Function Pack(kb As Long, name As String, version As String, Optional fromRef As Boolean = False) As Package
        Dim p As New Package With {.KB = kb, .Name = name, .VersionText = version, .Is_added_from_Ref = fromRef}
        p.Version = MainProgram.Get_Version(version)
        Return p
    End Function

    <Fact>
    Public Sub SortPackOrdersByKbThenNameThenNewestAndFindFirstFindsTheGroup()
        ' Index 0 is unused: SortPack and FindFirst work on slots 1 up to the count passed.
        Dim packs() As Package = {Nothing, Pack(300, "b", "6.1.1.0"), Pack(100, "a", "6.1.1.0"), Pack(300, "a", "6.1.1.0"),
                                  Pack(300, "a", "6.1.2.0"), Pack(200, "a", "6.1.1.0")}
        MainProgram.SortPack(5, packs)
        Dim order As String = String.Join(" ", Array.ConvertAll(packs.Skip(1).ToArray(), Function(p) p.KB & p.Name & p.VersionText))
        Assert.Equal("100a6.1.1.0 200a6.1.1.0 300a6.1.2.0 300a6.1.1.0 300b6.1.1.0", order)

        Dim last, count As Long
        ' With every filter set to nocheck, FindFirst returns the first index of KB 300, sets last
        ' to 5 and sets count to the group size 3.
        Assert.Equal(3, MainProgram.FindFirst(300, "nocheck", "nocheck", "nocheck", packs, 1, 5, last, count))
        Assert.Equal(5, last)
        Assert.Equal(3, count)
        ' Filtering on name b narrows the group to the single package at index 5.
        Assert.Equal(5, MainProgram.FindFirst(300, "b", "nocheck", "nocheck", packs, 1, 5, last, count))
        Assert.Equal(1, count)
        ' An absent KB returns 0 and leaves count at 0.
        Assert.Equal(0, MainProgram.FindFirst(250, "nocheck", "nocheck", "nocheck", packs, 1, 5, last, count))
        Assert.Equal(0, count)
    End Sub

    <Fact>
    Public Sub CompVersionDecidesOnEachOfTheFourParts()
        Dim v As Version = MainProgram.Get_Version("6.1.7601.17514")
        Assert.Equal(17514, v.Revision)
        ' Each higher version differs from v in one part only, from major down to revision, so
        ' every part alone decides the result.
        For Each higher As String In {"7.0.0.0", "6.2.0.0", "6.1.7602.0", "6.1.7601.17515"}
            Dim h As Version = MainProgram.Get_Version(higher)
            Assert.Equal(1, MainProgram.CompVersion(h, v))
            Assert.Equal(-1, MainProgram.CompVersion(v, h))
        Next
        Assert.Equal(0, MainProgram.CompVersion(v, MainProgram.Get_Version("6.1.7601.17514")))
    End Sub

    <Fact>
    Public Sub SupersedingUpdatesAllSomeOrNoneInstalled()
        Dim packs() As Package = {Nothing, Pack(111, "111", "6.1.1.0"), Pack(222, "222", "6.1.1.0", fromRef:=True)}
        Dim missing As String = ""
        ' 111 is installed and 222 only came from the reference: a list of installed KBs gives 1,
        ' a mix gives 0 and names the missing ones, and a list naming none installed gives -1.
        Assert.Equal(1, MainProgram.test_if_all_newest_updates_are_installed(packs, 2, "111", missing))
        Assert.Equal("", missing)
        Assert.Equal(0, MainProgram.test_if_all_newest_updates_are_installed(packs, 2, "111, 222", missing))
        Assert.Equal("222", missing)
        Assert.Equal(-1, MainProgram.test_if_all_newest_updates_are_installed(packs, 2, "222, 333", missing))
        Dim many As String = "111" & String.Concat(Enumerable.Repeat(", 333", 24))
        Assert.Equal(0, MainProgram.test_if_all_newest_updates_are_installed(packs, 2, many, missing))
        ' Twenty-four missing KBs come back as twenty-four comma-separated entries.
        Assert.Equal(24, missing.Split(","c).Length)
    End Sub

    <Fact>
    Public Sub CompressedReferenceListsOfAnyLengthUnpack()
        ' 2500 lines are gzipped as one LF-joined text, and Decompress_Ref must return every one
        ' of them in order.
        Dim lines() As String = Enumerable.Range(1, 2500).Select(Function(i) "line " & i).ToArray()
        Dim packed As New MemoryStream()
        Using writer As New StreamWriter(New Compression.GZipStream(packed, Compression.CompressionMode.Compress))
            writer.Write(String.Join(vbLf, lines))
        End Using
        Assert.Equal(lines, MainProgram.Decompress_Ref(packed.ToArray()))
    End Sub

    <Fact>
    Public Sub UpdateLinksCanBeFetchedTwice()
        MainProgram.Get_Update_Links()
        Dim first As Integer = MainProgram.AnzUpdateLinks
        MainProgram.Get_Update_Links()
        ' A second fetch must leave the count unchanged, and the links must stay in non-decreasing
        ' Nr order.
        Assert.Equal(first, MainProgram.AnzUpdateLinks)
        For i As Integer = 2 To MainProgram.AnzUpdateLinks
            Assert.True(MainProgram.Update_Link(i - 1).Nr <= MainProgram.Update_Link(i).Nr)
        Next
    End Sub
End Class

''' <summary>Reading and checking the listing (Get_Data_From_File), JOBS.md #5 and #6.</summary>
Public Class ReadingTests
    <Fact>
    Public Sub EachReferenceListParsesAsItsOwnEdition()
        ' Each key is the edition number that Get_Data_From_File must report for the reference
        ' list it maps to.
        Dim lists As New Dictionary(Of Integer, String) From {
            {1, Global.UpdateChecker.My.Resources.Resources.w2008r2_Ref}, {2, Global.UpdateChecker.My.Resources.Resources.w2008r2Core_Ref}, {3, Global.UpdateChecker.My.Resources.Resources.w7_x64_Ref},
            {4, Global.UpdateChecker.My.Resources.Resources.w7_x86_Ref}, {5, Global.UpdateChecker.My.Resources.Resources.WMS2011_Ref}, {6, Global.UpdateChecker.My.Resources.Resources.w7_E_x64_Ref},
            {7, Global.UpdateChecker.My.Resources.Resources.w7_E_x86_Ref}, {8, Global.UpdateChecker.My.Resources.Resources.W7_E_x64_install_Ref}, {9, Global.UpdateChecker.My.Resources.Resources.W7_E_x86_install_Ref},
            {10, Global.UpdateChecker.My.Resources.Resources.SBS2011ess_Ref}, {11, Global.UpdateChecker.My.Resources.Resources.WSS2008ess_Ref}, {12, Global.UpdateChecker.My.Resources.Resources.WHS2011_Ref}}
        For Each list In lists
            ' As Main hands them over: split on CR, the LF that follows each CR cut off.
            Dim parts() As String = list.Value.Split(CChar(vbCrLf))
            For i As Integer = 0 To parts.Length - 1
                If Left(parts(i), 1) = vbLf Then parts(i) = Mid(parts(i), 2)
            Next
            Dim lines As Long = 0, edition As Integer = 0, language As String = "", columns(4) As String, english As Boolean, errorText As String = ""
            Dim packs(200) As Package
            ' Passing parts makes the parser read these lines rather than the file named ref, and
            ' the label has the same width as InputFile in Parse.
            MainProgram.Get_Data_From_File("ref", lines, packs, edition, language, columns, english, "ReferenceFile ", errorText, parts)
            Assert.Equal("", errorText)
            Assert.Equal(list.Key, edition)
            ' lines ends as the number of packages read, so each list must give at least six.
            Assert.True(lines > 5, "edition " & list.Key)
        Next
    End Sub

    <Fact>
    Public Sub DismErrorListingsReportDismsMessage()
        Dim packs() As Package = Nothing
        ' A failed DISM run writes an error code and message instead of a package table, and the
        ' parser passes them on in its error text.
        Dim errorText As String = ListingText(vbCrLf & "Error: 740" & vbCrLf & vbCrLf & "Elevated permissions are required to run DISM." & vbCrLf &
            "Use an elevated command prompt to complete these tasks." & vbCrLf, packs)
        Assert.Contains("Error: 740", errorText)
        Assert.Contains("Elevated permissions are required to run DISM.", errorText)

        errorText = ListingText(vbCrLf & "Deployment Image Servicing and Management tool" & vbCrLf & "Version: 6.1.7600.16385" & vbCrLf & vbCrLf &
            "Error: 87" & vbCrLf & vbCrLf & "The option is unknown." & vbCrLf, packs)
        Assert.Contains("Error: 87", errorText)
        ' An English header followed by an error must not be reported as a language problem.
        Assert.DoesNotContain("Unsupported Language", errorText)
    End Sub

    <Fact>
    Public Sub ShortFileEndsWithUnexpectedEndOfFile()
        Dim packs() As Package = Nothing
        ' The file stops after the image version, before any package table, so the parser reaches
        ' the end too early.
        Dim errorText As String = ListingText(vbCrLf & "Deployment Image Servicing and Management tool" & vbCrLf & "Version: 6.1.7600.16385" & vbCrLf & vbCrLf &
            "Image Version: 6.1.7601.17514" & vbCrLf, packs)
        Assert.Contains("unexpected end of file in line", errorText)
    End Sub

    <Fact>
    Public Sub GermanListingIsUnsupportedAndUtf16IsReadLikeAscii()
        Dim listing As String = Table(Win7("amd64"), Kb("2479943", "amd64", "6.1.1.0", "Security Update"))
        Dim packs() As Package = Nothing
        ' Only the tool's header line is swapped for its German form, and the parser rejects that
        ' as an unsupported language.
        Assert.Contains("Unsupported Language!", ListingText(listing.Replace("Deployment Image Servicing and Management tool",
            "Tool zur Abbildverwaltung f" & ChrW(252) & "r die Bereitstellung"), packs))

        Dim ascii() As Package = Nothing, unicode() As Package = Nothing
        Assert.Equal("", ListingText(listing, ascii))
        ' UnicodeEncoding(False, True) writes little-endian UTF-16 with a byte order mark; the
        ' parsed rows must match the ASCII run field by field.
        Assert.Equal("", ListingText(listing, unicode, New System.Text.UnicodeEncoding(False, True)))
        ' Slot 0 stays unused after ReDim Preserve packs(lines), so Length minus one gives two
        ' packages: the Win7 row and KB2479943.
        Assert.Equal(2, unicode.Length - 1)
        For i As Integer = 1 To 2
            Assert.Equal(ascii(i).Identity, unicode(i).Identity)
            Assert.Equal(ascii(i).KB, unicode(i).KB)
            Assert.Equal(ascii(i).InstallTime, unicode(i).InstallTime)
        Next
    End Sub

    <Fact>
    Public Sub SpecialRowsLdrCorruptAndIe9()
        Dim packs() As Package = Nothing
        Assert.Equal("", ListingText(Table(Win7("amd64"),
            Kb("2552343_BF", "amd64", "6.1.1.0", "Hotfix"),
            {"Package_1_for_KB2479943~31bf3856ad364e35~amd64~~6.1.1.0", "Installed", "Security Update", ""},
            Kb("2530548", "amd64", "9.4.1.1")), packs))

        ' Rows fill from index 1 in listing order, so the _BF hotfix sits at 2; its KB 2552343 is
        ' taken from before the suffix and its name gets a BF_ prefix.
        Assert.True(packs(2).LDR_Pack)
        Assert.Equal(2552343, packs(2).KB)
        Assert.Equal("BF_2552343", packs(2).Name)

        ' Package_1_for_ in place of Package_for_ gives the row the state BAD and stores its KB
        ' negated.
        Assert.Equal("BAD", packs(3).StatusOfPack)
        Assert.Equal(-2479943, packs(3).KB)

        Assert.True(packs(4).Is_IE9_update)
        Assert.Equal("IE9-2530548", packs(4).Name)
        Assert.Equal("IE9-Windows6.1-KB2530548-x64.msu", packs(4).filename)
    End Sub
End Class

''' <summary>A missing or empty input file ends in the error dialog (JOBS.md #5).</summary>
Public Class InputFileErrorTests
    <Fact>
    Public Sub MissingAndEmptyInputFilesEndInTheErrorDialog()
        ' Each case pairs a file name with the dialog text expected for it; empty.txt is written
        ' in both runs but is read only in the second.
        For Each run In {("missing.txt", "^Input File missing.txt not found!$"), ("empty.txt", "^Input File empty.txt is empty!$")}
            Using app As New AppRun()
                File.WriteAllText(app.File("empty.txt"), "")
                app.Start(run.Item1)
                app.Click("^Yes$")
                app.WaitFor(run.Item2)
                app.Click("^Exit$")
                Assert.True(app.Ended())
            End Using
        Next
    End Sub
End Class

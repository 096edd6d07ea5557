' Reads a text package listing into an array of Package records and classifies each package. The
' routine first checks the file's opening bytes to pick its encoding, reads all lines into ainput,
' and stops early if the opening lines report an error. It then checks the twelve header lines,
' taking the column boundaries from the '|' positions of the separator line, and cuts every
' following row at those positions. Each identity is split on '~' into name, hex code, platform,
' language and version, from which a KB number, a file name and category flags are derived. The
' *_is_installed flags and the ServerBPA_Txt and Other_Addition_Txt lists change only when
' FileType is not the reference-file marker, while FoundationType and Foundation_is_Embedded are
' set in both modes.
Option Explicit On

Partial Module MainProgram


#Region "Analyze Package.txt"
    ''' <summary>
    ''' Fills PackInput from index 1 upward and leaves the number of stored records in DataLines, so
    ''' index 0 is never written and the caller must size PackInput for every row. line11words
    ''' receives the four column titles in indices 1 to 4. When FileType equals the reference-file
    ''' marker "ReferenceFile " (with its trailing space), the file is not opened and ainput must
    ''' already hold the split lines. ErrorText holds a message after any early exit and is emptied
    ''' only after the last row was read.
    ''' </summary>
    Public Sub Get_Data_From_File(ByVal FileIn As String, ByRef DataLines As Long, ByRef PackInput() As Package, ByRef FoundationType As Integer, ByRef Language As String, ByRef line11words() As String, _
    ByRef English_lp_installed As Boolean, ByVal FileType As String, ByRef ErrorText As String, Optional ByRef ainput() As String = Nothing)

        ' Index n holds the expected text of header line n, counted from 1. Entries 10 and 11 are
        ' rebuilt from the actual column positions. Entries 13 and 14 are not header lines but the
        ' two identity prefixes tested on each data row.
        Dim header() As String
        Dim headerGer() As String

        Dim line As String
        ' Holds the 1-based positions of the three '|' characters of the separator line in indices
        ' 1 to 3 and that line's full length in index 0. Every later column cut depends on these
        ' values.
        Dim linelength() As Integer
        ReDim linelength(3)
        ReDim header(30)
        ReDim headerGer(30)
        ' This default message stays if the sub leaves through one of the early error checks
        ' before any line-specific message has been built.
        ErrorText = "Bad File Format" & Constants.vbCrLf

        header(1) = ""
        header(2) = "Deployment Image Servicing and Management tool"
        header(3) = "Version: 6.1.760"
        header(4) = ""
        header(5) = "Image Version: 6.1.760"
        header(6) = ""
        header(7) = "Packages listing:"
        header(8) = ""
        header(9) = ""
        header(10) = "----------------------------------------------------------------------------------------------------------------- | ---------- | --------------- | ----------------"
        header(11) = "Package Identity                                                                                                  | State      | Release Type    | Install Time"
        header(12) = header(8)
        ' Identities starting with this 18-character prefix have it stripped before the name is
        ' parsed, which is why the name is later taken from position 19.
        header(13) = "Microsoft-Windows-"
        ' Identities starting with this 14-character prefix are KB packages; the text from
        ' position 15 on begins with the KB number.
        header(14) = "Package_for_KB"
        header(15) = ""
        header(16) = "The operation completed successfully."

        ' German Text Intel
        headerGer(2) = "Tool zur Abbildverwaltung f" + Chr(129) + "r die Bereitstellu"
        headerGer(5) = "Abbildversion: 6.1.760"
        headerGer(7) = "Paketauflistung:"
        headerGer(16) = "Der Vorgang wurde erfolgreich beendet"


        Dim eof2 As Boolean

        Dim linenumber2 As Long

        Dim IsPackage_for_KB As Boolean
        Dim IsMicrosoft_Windows As Boolean
        Dim IsLDR_Pack As Boolean


        Dim p As Package


        Dim Reader As IO.StreamReader

        Dim package1 As Long

        Dim package4 As String

        Dim headeri As String

        Dim widthofInstallTimeField As Integer

        Dim UTF16LE As New System.Text.UnicodeEncoding
        Dim ASCII As New System.Text.ASCIIEncoding

        ' ASCII is the default. UTF-16 is used only when the byte order mark is found below.
        Dim FileEncoding As System.Text.Encoding
        FileEncoding = ASCII

        ' Reference files skip opening, encoding detection and the error-line checks, and go
        ' straight to header parsing on the ainput passed in.
        If FileType <> "ReferenceFile " Then
            ' Opened in binary only to look at the first bytes, for reading alone.
            FileOpen(1, FileIn, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
            linenumber2 = 0
            ' In binary mode LineInput reads raw bytes up to the first line break. If the file
            ' starts with the two bytes of the UTF-16 little-endian byte order mark followed at
            ' once by a line break, which happens when the first listing line is empty as
            ' header(1) expects, the result is exactly those two characters.
            If Not EOF(1) Then

                line = LineInput(1)
                If line = Chr(255) & Chr(254) Then
                    FileEncoding = UTF16LE
                End If
            End If
            FileClose(1)


            ' The whole file is read at once with the chosen encoding and handed back through
            ' ainput, so the caller can reuse the lines, for example in a later reference-file
            ' call.
            Reader = My.Computer.FileSystem.OpenTextFileReader(FileIn, FileEncoding)
            ' Each element after the first may still begin with the LF of a CR LF pair. The loops
            ' below strip that LF before they compare an element.
            ainput = Reader.ReadToEnd.Split(Constants.vbCrLf)
            Reader.Close()
            If ainput.Length >= 1 Then
                line = ainput(0)
            End If

            ' Scans up to four lines from the second line on. It continues past the second line
            ' only when that line is exactly "Error: 740", collecting it and the lines after it
            ' into ErrorText. Otherwise it leaves at once with linenumber2 still 0.
            While linenumber2 + 1 < ainput.Length And linenumber2 < 4
                line = Replace(ainput(linenumber2 + 1), vbLf, "")

                If Not (line = "Error: 740") And linenumber2 = 0 Then
                    Exit While
                End If
                linenumber2 += 1
                ErrorText &= Constants.vbCrLf & line

            End While
            If linenumber2 <= 1 Then
                Dim errorfound As Boolean
                errorfound = False
                ErrorText = "Bad File Format" & Constants.vbCrLf
                linenumber2 = 0
                While linenumber2 + 1 < ainput.Length And linenumber2 < 4
                    line = Replace(ainput(linenumber2 + 1), vbLf, "")

                    If Mid(line, 1, 7) = "Error: " Then
                        errorfound = True
                    End If
                    linenumber2 += 1
                    If line <> "" Then
                        ErrorText &= Constants.vbCrLf & line
                    End If

                End While
                ' A file whose opening lines carry an error report is not parsed at all. ErrorText
                ' now lists those lines.
                If errorfound = True Then
                    Exit Sub
                End If
            Else
                ' Reached when the second line was "Error: 740" and at least two lines were
                ' collected. The sub ends with ErrorText holding the collected lines.
                Exit Sub
            End If
        End If


        ' Header pass: eofline2 is the 1-based header line number and stays equal to linenumber2
        ' after its increment. Each pass reads element eofline2 - 1 and then cleans the element
        ' read next.
        DataLines = 0
        linenumber2 = 0
        Dim eofline2 As Long
        eofline2 = 1
        Do
            eof2 = linenumber2 >= ainput.Length
            If eof2 = False Then
                line = ainput(linenumber2)
                linenumber2 += 1
                ' Removes the leading LF from the next element before it is read, so every element
                ' that gets compared or parsed starts with real text.
                If eofline2 < ainput.Length AndAlso Microsoft.VisualBasic.Left(ainput(eofline2), 1) = vbLf Then
                    ' we read a CR instead of a LF at eof, remove following LF

                    ainput(eofline2) = Mid(ainput(eofline2), 2)
                End If


                ' Set before each header check so that a mismatch jumping to cleanup reports the
                ' failing line number and its content. The language case overwrites it with its
                ' own text.
                ErrorText = "Bad File Format" & Constants.vbCrLf & Constants.vbCrLf & "at line " & CStr(eofline2) & " of inputfile!" & Constants.vbCrLf & _
                             Constants.vbCrLf & "Line content: " & Constants.vbCrLf & line

                Select Case eofline2
                    Case -2, 1, 3, 4, 6, 12
                        If Mid(line, 1, Len(header(eofline2))) <> header(eofline2) Then

                            GoTo cleanup
                        End If


                    ' The separator line fixes the table layout. All three '|' characters must be
                    ' present, each search starting after the one before, or parsing stops.
                    Case 10
                        linelength(1) = InStr(line, "|")
                        If linelength(1) = 0 Then
                            GoTo cleanup
                        End If
                        linelength(2) = InStr(linelength(1) + 1, line, "|")
                        If linelength(2) = 0 Then
                            GoTo cleanup
                        End If
                        linelength(3) = InStr(linelength(2) + 1, line, "|")
                        If linelength(3) = 0 Then
                            GoTo cleanup
                        End If
                        linelength(0) = Len(line)
                        ' Rebuilds the separator from dashes at the found positions and compares
                        ' it, which checks that only dashes and single spaces surround the pipes.
                        ' Example: "---- | -- | --- | --" gives positions 6, 11, 17 and length 20,
                        ' so the counts are 4, 2, 3 and 2 and the rebuilt text is identical.
                        header(10) = StrDup(linelength(1) - 2, "-") & " | " & StrDup(linelength(2) - linelength(1) - 3, "-") & " | " & StrDup(linelength(3) - linelength(2) - 3, "-") & " | " & StrDup(linelength(0) - linelength(3) - 1, "-")

                        ' A blank template of the same width with the pipes kept in place. The
                        ' column titles are written into it in case 11.
                        header(11) = Replace(header(10), "-", " ")

                        If Mid(line, 1, Len(header(eofline2))) <> header(eofline2) Then
                            GoTo cleanup
                        End If


                    ' Each title is cut from after "| " up to the next pipe and right-trimmed.
                    ' With pipes at 6, 11 and 17, "Name | St | Rel | Ti" gives "Name", Mid(line,
                    ' 8, 3) = "St", Mid(line, 13, 4) = "Rel" and "Ti". The titles go back to the
                    ' caller through line11words.
                    Case 11
                        ' Package Identity | State      | Release Type    | Install Time
                        line11words(1) = RTrim(Mid(line, 1, linelength(1) - 1))
                        line11words(2) = RTrim(Mid(line, linelength(1) + 2, linelength(2) - linelength(1) - 2))
                        line11words(3) = RTrim(Mid(line, linelength(2) + 2, linelength(3) - linelength(2) - 2))
                        line11words(4) = RTrim(Mid(line, linelength(3) + 2))

                        ' The Mid statement overwrites characters in place and never makes the
                        ' template longer. A title that is too long for its column overwrites a
                        ' pipe, and the prefix test below then fails.
                        Mid(header(11), 1) = line11words(1)
                        Mid(header(11), linelength(1) + 2) = line11words(2)
                        Mid(header(11), linelength(2) + 2) = line11words(3)
                        Mid(header(11), linelength(3) + 2) = line11words(4)
                        header(11) = RTrim(header(11))

                        ' Passes only when every title starts at its column and the pipes of the
                        ' title line sit at the same positions as in the separator line.
                        If Mid(line, 1, Len(header(eofline2))) <> header(eofline2) Then

                            GoTo cleanup
                        End If


                    Case 2
                        ' All Fine for english
                        headeri = Mid(line, 1, Len(header(eofline2)))
                        Select Case headeri
                            Case header(eofline2)
                                Language = "English"
                                GoTo others

                            Case Else

                                ErrorText = Constants.vbCrLf & Constants.vbCrLf & Constants.vbCrLf & _
                                            "Unsupported Language! " & Constants.vbCrLf & _
                                            "Use the '/ENGLISH' switch to create Packages.Txt" & Constants.vbCrLf & Constants.vbCrLf & _
                                            "or bad code page" & Constants.vbCrLf & _
                                            "use chcp 850"

                                ' We have a problem only.'

                                GoTo cleanup

                        End Select

                    ' Lines not handled above, and the jump target after a matched English banner,
                    ' need no further check.
                    Case 0 To 12
others:

                End Select


            Else

                ' The file ended inside the twelve header lines.
                ErrorText = "Bad File Format" & Constants.vbCrLf & "unexpected end of file in line : " & eofline2
                GoTo cleanup

            End If

            eofline2 += 1
        Loop Until eofline2 > 12

        ' Width of the last column from just after "| " to the end of the separator. With a length
        ' of 20 and the last pipe at 17 it is 20 - 19 + 1 = 2.
        widthofInstallTimeField = linelength(0) - (linelength(3) + 2) + 1

        If FileType <> "ReferenceFile " Then
            ' Module-level record of the input file's install time width. It is set only for the
            ' file being analysed, not for a reference listing.
            Install_time_length_of_input_file = widthofInstallTimeField
        End If


        eofline2 = 12
        eof2 = linenumber2 >= ainput.Length
        ' Data pass: one Package per line from element 12 on, until the lines run out or an empty
        ' line is met.
        Do Until eof2
            ' Each record starts from Pack0, so fields such as KB, StatusOfPack and the flags
            ' begin at Pack0's values for every row.
            p = Pack0
            line = ainput(linenumber2)
            linenumber2 += 1

            ' Same LF cleanup as in the header pass, applied to the element that the next pass
            ' will read.
            If linenumber2 < ainput.Length AndAlso Microsoft.VisualBasic.Left(ainput(linenumber2), 1) = vbLf Then
                ' we read a CR instead of a LF at eof, remove following LF

                ainput(linenumber2) = Mid(ainput(linenumber2), 2)

            End If

            ' The blank line after the last package row ends the table. The closing status line
            ' after it is never read.
            If Len(line) = 0 Then
                Exit Do
                ' all ok at end of file
            End If

            ' Identity is kept untrimmed, so it still ends with the space before the first pipe.
            ' The version parsing below relies on that space.
            p.Identity = Mid(line, 1, linelength(1) - 1)

            p.State = Mid((line), linelength(1) + 2, linelength(2) - linelength(1) - 2)
            p.State = RTrim(p.State)
            p.ReleaseType = Mid((line), linelength(2) + 2, linelength(3) - linelength(2) - 2)
            p.ReleaseType = RTrim(p.ReleaseType)

            ' The install time column may be empty. It is then stored as an empty string rather
            ' than as padding.
            If RTrim(Mid((line), linelength(3) + 2, widthofInstallTimeField)) <> "" Then

                package4 = RTrim(Mid((line), linelength(3) + 2, widthofInstallTimeField))

                If widthofInstallTimeField <= 16 Then
                    p.InstallTime = package4
                Else
                    p.InstallTime = package4
                End If
            Else
                p.InstallTime = ""

            End If

            ' The flags are reset for every row because the classification below depends on which
            ' of the two prefixes matched.
            IsMicrosoft_Windows = False
            IsPackage_for_KB = False
            IsLDR_Pack = False
            package4 = ""
            If Mid((line), 1, Len(header(13))) = header(13) Then
                IsMicrosoft_Windows = True
                package4 = Mid(p.Identity, 19)

            End If
            ' An identity without the exact prefix but with "_for_KB" anywhere is still treated as
            ' a KB package and is marked BAD. The text after "_for_KB" is parsed as its name.
            If Mid((line), 1, Len(header(14))) = header(14) Then
                IsPackage_for_KB = True
                package4 = Mid(p.Identity, 15)
            Else
                package1 = InStr(p.Identity, "_for_KB")

                If package1 > 0 Then
                    'package_for_KB part is corrupted!
                    IsPackage_for_KB = True
                    package4 = Mid(p.Identity, package1 + 7)
                    p.StatusOfPack = "BAD"

                End If

            End If
            ' Rows with neither prefix, such as product or add-on packages, are parsed from the
            ' whole identity and go through the name table below.
            If IsMicrosoft_Windows = False And IsPackage_for_KB = False Then
                ' we are IsMicrosoft_Windows
                IsMicrosoft_Windows = True
                package4 = Mid(p.Identity, 1)
            End If

            RTrim(p.Identity)
            ' package4 now has the form name~hexcode~platform~language~version. Each field is cut
            ' up to the next '~', and package4 is then shortened past it.
            package1 = InStr(package4, "~")

            p.Name = Mid(package4, 1, package1 - 1)

            package4 = Mid(package4, package1 + 1)
            ' A name ending in "_BF" marks an LDR package. It is valid only if it is a plain
            ' number followed by "_BF": "1234567_BF" passes, because Val gives 1234567, while
            ' "12a_BF" gives "12_BF" and is marked BAD.
            If Microsoft.VisualBasic.Right(p.Name, 3) = "_BF" Then
                IsLDR_Pack = True
                p.LDR_Pack = True


                If CStr(Val(p.Name)) & "_BF" <> p.Name Then
                    p.StatusOfPack = "BAD"
                End If

            End If
            ' For KB packages the name becomes the KB number. A valid LDR name "1234567_BF" gives
            ' KB 1234567 and name "BF_1234567".
            If IsPackage_for_KB = True Then
                If IsLDR_Pack = True And Not (p.StatusOfPack = "BAD") Then
                    p.KB = CLng(Val(Mid(p.Name, 1, Len(p.Name) - 3)))
                    p.Name = "BF_" & p.KB
                Else
                    ' Val reads only the leading digits, so KB differs from the name whenever
                    ' anything follows them. A name with no leading digits gives "0".
                    Dim KB = CStr(Val(p.Name))
                    If Not (KB = p.Name) Or p.StatusOfPack = "BAD" Then
                        ' A name such as "2460765-TopLevel" is moved to the name table path, where
                        ' it is matched by its full name, while its number is still kept as the
                        ' KB.
                        If KB & "-TopLevel" = p.Name Then
                            IsPackage_for_KB = False
                            IsMicrosoft_Windows = True
                            p.KB = CLng(KB)
                        Else
                            If IsLDR_Pack = True Then
                                p.Name = "BF_" & KB
                            End If
                            ' A negative KB marks a broken KB package and keeps its number for the
                            ' messages. A row whose state is "Not Present" gets BAD/IGNORE instead
                            ' of BAD, with a message asking for reinstallation rather than
                            ' removal.
                            p.KB = CLng(-CDbl(KB))
                            If p.State = "Not Present" Then
                                p.StatusOfPack = "BAD/IGNORE"
                                p.StatusInfoOfPack = "A Problem has occurred during the installation of this " & p.ReleaseType & ". You can't remove this package! Try re-installation of " & KB & " first! "
                            Else
                                p.StatusOfPack = "BAD"
                                p.StatusInfoOfPack = "A Problem has occurred during the installation of this " & p.ReleaseType & ". You must remove " & KB & " and then try to add it again! "
                            End If

                            ' negative tag to indicate bad content - better handling as before.
                        End If
                    Else
                        ' The name is a plain number here, so CLng cannot fail.
                        p.KB = CLng(p.Name)
                    End If
                End If

            End If


            package1 = InStr(package4, "~")
            ' The second field is read as hexadecimal. Text that is not hex makes Convert.ToInt64
            ' throw, and that exception leaves the sub.
            p.HexCode = Convert.ToInt64(Mid(package4, 1, package1 - 1), 16)

            package4 = Mid(package4, package1 + 1)

            package1 = InStr(package4, "~")

            p.Plattform = Mid(package4, 1, package1 - 1)

            package4 = Mid(package4, package1 + 1)


            ' "amd64" is stored as "x64" because the file names built below use "x64".
            If p.Plattform = "amd64" Then
                p.Plattform = "x64"
            End If

            ' A neutral package has an empty language field ("~~"), so '~' is at position 1 and
            ' Language stays empty. Either way the cut past package1 leaves only the version text.
            package1 = InStr(package4, "~")
            If package1 <= 1 Then
                p.Language = ""
            Else
                p.Language = Mid(package4, 1, package1 - 1)
            End If


            package4 = Mid(package4, package1 + 1)
            ' The version runs up to the first space, which exists because Identity keeps the
            ' padding before the pipe.
            package1 = InStr(package4, " ")
            p.VersionText = Mid(package4, 1, package1 - 1)

            ' The version is split on dots into four integers. "6.1.7601.17514 " gives Major 6,
            ' Minor 1, Build 7601 and Revision 17514, with the revision cut at the trailing space.
            ' A part that is not numeric makes CInt throw.
            package1 = InStr(package4, ".")
            p.Version.Major = CInt(Mid(package4, 1, package1 - 1))
            package4 = Mid(package4, package1 + 1)
            package1 = InStr(package4, ".")
            p.Version.Minor = CInt(Mid(package4, 1, package1 - 1))
            package4 = Mid(package4, package1 + 1)
            package1 = InStr(package4, ".")
            p.Version.Build = CInt(Mid(package4, 1, package1 - 1))
            package4 = Mid(package4, package1 + 1)
            package1 = InStr(package4, " ")
            p.Version.Revision = CInt(Mid(package4, 1, package1 - 1))


            ' Non-KB packages are matched by their exact name. Most cases set category flags and,
            ' only for one listed version text, a fixed KB and file name. Unlisted names fall to
            ' Case Else.
            If IsMicrosoft_Windows = True Then
                Select Case p.Name
                    Case "WinEmb-Security-SPP-SKU-POSReady7"
                        p.Is_Embedded_update = True
                        p.KB = 2663820
                        p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                    Case "WinEmb-Security-SPP-SKU-ThinPC"
                        p.Is_Embedded_update = True
                        p.KB = 2664186
                        p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                    Case "Embedded-LanguagePack-Package"

                        p.Is_Embedded_update = True
                        If p.Language = "en-US" Then
                            English_lp_installed = True
                        End If
                        ' Language and core packages set the foundation type only while it is
                        ' still 0, so the first such row wins. Product packages such as
                        ' Aurora-Product, NAS-Product or ServerCore-Package overwrite it whatever
                        ' was set before.
                        If FoundationType = 0 Then
                            Select Case p.Plattform
                                Case "x86"
                                    FoundationType = W7Ex86I
                                    Foundation_is_Embedded = True
                                Case "x64"
                                    FoundationType = W7Ex64I
                                    Foundation_is_Embedded = True
                            End Select

                        End If
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "EmbeddedCore-Package"
                        ' EmbeddedCore not yet tested! Not enought bench for this as Embedded is limited
                        p.Is_Embedded_update = True
                        If FoundationType = 0 Then
                            Select Case p.Plattform
                                Case "x86"
                                    FoundationType = W7Ex86I
                                    Foundation_is_Embedded = True
                                Case "x64"
                                    FoundationType = W7Ex64I
                                    Foundation_is_Embedded = True
                            End Select

                        End If
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "ADRMS-BPA-Package-TopLevel"
                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Active Directory Rights Management Service (ADRMS)"
                        If FileType <> "ReferenceFile " Then
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True
                            ' The name is appended only if the list does not already contain it
                            ' followed by a line break, so several rows for the same feature add
                            ' it once.
                            If Not ServerBPA_Txt.Contains("ADRMS" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "ADRMS" & vbCrLf
                            End If
                        End If
                        If p.VersionText = "7.1.7600.16398" Then
                            p.KB = 981391
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "Aurora-Product"
                        FoundationType = SBS2011
                        If p.VersionText = "6.1.8800.1635" Then
                            p.KB = 0
                            p.filename = "(included)"
                        End If
                    Case "WinMan-WinIP-Package-TopLevel"
                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = WinMan
                        If FileType <> "ReferenceFile " Then
                            Other_Addition_is_installed = True
                            WinMan_is_installed = True
                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If

                        End If

                        If p.VersionText.StartsWith("7.1.7601") Then
                            p.KB = 2506143
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "WIN8IP-Microsoft-Windows-WMI-Providers"
                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = WinMan

                        If p.VersionText.StartsWith("7.1.7601") Then
                            p.KB = 2506143
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "Agent-Package-TopLevel"
                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = MSAgent
                        If FileType <> "ReferenceFile " Then
                            Other_Addition_is_installed = True
                            MSAgent_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "6.1.7600.16426" Then
                            p.KB = 969168
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "ApplicationServer-BPA-Package-TopLevel"
                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Application Server"

                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = ClientBPA

                        If FileType <> "ReferenceFile " Then
                            ClientBPA_is_installed = True
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("AppServer" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "AppServer" & vbCrLf
                            End If
                        End If

                        If p.VersionText = "7.1.7600.16400" Then
                            p.KB = 981392
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "Client-LanguagePack-Package", "Client-Refresh-LanguagePack-Package"

                        If p.Language = "en-US" Then
                            English_lp_installed = True
                        End If

                        If FoundationType = 0 Then
                            Select Case p.Plattform
                                Case "x86"
                                    FoundationType = W7x86
                                Case "x64"
                                    FoundationType = W7x64
                            End Select

                        End If
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "CodecPack-Basic-Package"

                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "CodecPack-H264-Package"

                        If p.VersionText = "7.1.7600.16385" Then
                            p.KB = 2483177
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "DHCP-BPA-Package-TopLevel"
                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Dynamic Host Configuration Protocol (DHCP) server"

                        If FileType <> "ReferenceFile " Then
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("DHCP" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "DHCP" & vbCrLf
                            End If
                        End If

                        If p.VersionText = "7.1.7600.16388" Then
                            p.KB = 977236
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "DirectoryServices-ADAM-Package-Client-TopLevel"

                        If FileType <> "ReferenceFile " Then
                            ADLDS_is_installed = True
                        End If

                        p.Is_ADLDS_update = True

                        If p.VersionText = "6.1.7600.16521" Then
                            p.KB = 975541
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                    Case "FileServices-BPA-Package-TopLevel"
                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "File Services"

                        If FileType <> "ReferenceFile " Then
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("FileServer" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "FileServer" & vbCrLf
                            End If
                        End If


                        If p.VersionText = "7.1.7600.16422" Then
                            p.KB = 981111
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "Fmapi-Package"
                        p.Is_Other_Addition_name = Fmapi
                        p.Is_Other_Addition_update = True

                        If FileType <> "ReferenceFile " Then
                            Other_Addition_is_installed = True
                            Fmapi_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If


                        If p.VersionText = "6.1.7651.0" Then
                            p.KB = 943790
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "Foundation-Package"


                        ' An old superseded or pending-uninstall base package is only marked for
                        ' removal. Any other base package must have the one listed version, and an
                        ' unlisted version stops the whole parse.
                        If p.VersionText = "6.1.7600.16385" And (p.State = "Superseded" Or p.State = "Uninstall Pending") Then
                            p.KB = 0
                            p.filename = ""
                            p.StatusOfPack = "REMOVE"
                            p.StatusInfoOfPack = "Backup of old RTM version"
                        Else
                            If p.VersionText = "6.1.7601.17514" Or p.VersionText = "6.1.7601.17514" Then
                                p.KB = 976932
                            Else
                                ' This message replaces ErrorText. The jump to cleanup keeps the
                                ' records already stored, with DataLines counting them, but skips
                                ' the rows after this one.
                                ErrorText = Constants.vbCrLf & Constants.vbCrLf & Constants.vbCrLf & _
                                    "Service Pack 1 not found or version not supported! " & Constants.vbCrLf & _
                                    "Send " & """" & FileIn & """" & " to Melnetia, if SP1 is installed!"

                                GoTo cleanup

                                ' we have a broken file
                            End If

                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"

                        End If

                    Case "HyperV-BPA-Package-TopLevel"
                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Hyper-V"

                        If FileType <> "ReferenceFile " Then

                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("Hyper-V" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "Hyper-V" & vbCrLf
                            End If
                        End If

                        If p.VersionText = "7.1.7600.16387" Then
                            p.KB = 977238
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "Identity-Foundation-Package-TopLevel"
                        If FileType <> "ReferenceFile " Then
                            WIF_is_installed = True
                        End If

                        p.Is_WIF_update = True

                        If p.VersionText = "6.1.7600.16394" Then
                            p.KB = 974405
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If
                        'Windows6.1-KB974405-x64

                    Case "IdentityServer-Proxy-Package-TopLevel-MergedCab"
                        If FileType <> "ReferenceFile " Then
                            ADFS_is_installed = True
                            ServerAddition_is_installed = True
                        End If

                        p.Is_ADFS_update = True

                        If p.VersionText = "6.1.7600.16405" Then
                            p.KB = 974408
                            ' Windows6.1-KB974408-x64.msu
                            p.filename = "adfs-proxy.msu"
                        End If

                    Case "IdentityServer-STS-Package-TopLevel-MergedCab"
                        If FileType <> "ReferenceFile " Then
                            ADFS_is_installed = True
                            ServerAddition_is_installed = True
                        End If

                        p.Is_ADFS_update = True


                        If p.VersionText = "6.1.7600.16405" Then
                            p.KB = 974408
                            p.filename = "adfs-sts.msu"
                            ' Windows6.1-KB974408-x64.msu
                        End If

                    Case "IE-Troubleshooters-Package"
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                            p.Is_IE8_update = True
                        End If

                    Case "InternetExplorer-LanguagePack"


                        If Mid$(p.VersionText, 1, 8) = "9.4.8112" Then
                            p.KB = 982861
                            p.filename = "IE9-Windows6.1-LanguagePack-" & p.Plattform & "-" & p.Language & ".msu"
                            p.Is_IE9_update = True
                        End If

                    Case "InternetExplorer-Optional-Package"

                        If p.VersionText = "8.0.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                            p.Is_IE8_update = True
                        End If

                    Case "InternetExplorer-Package-TopLevel"
                        ' Windows6.1-KB982861-x86.msu
                        ' 9.4.8112.17514
                        If Mid$(p.VersionText, 1, 8) = "9.4.8112" Then
                            If FileType <> "ReferenceFile " Then
                                IE9_is_installed = True
                            End If
                            p.Is_IE9_update = True
                            p.KB = 982861
                            p.filename = "IE9-Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "NAS-Product"
                        FoundationType = WSS2008
                        If p.VersionText = "6.1.8800.16385" Then
                            p.KB = 0
                            p.filename = "(included)"
                        End If
                    Case "MediaServer-Admin-Package-TopLevel-TopLevel"

                        p.Is_RSAT_update = True

                        If p.VersionText = "7.1.7600.16564" Then
                            p.KB = 970985
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "MediaServer-Combined-Package-TopLevel"
                        If FileType <> "ReferenceFile " Then
                            MediaServer_is_installed = True
                            ServerAddition_is_installed = True
                        End If
                        p.Is_MediaServer_update = True
                        If p.VersionText = "7.1.7600.16564" Then
                            p.KB = 963697
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "NPAS-BPA-Package-TopLevel"

                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Network Policy and Access Services (NPAS)"

                        If FileType <> "ReferenceFile " Then
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("NPAS" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "NPAS" & vbCrLf
                            End If
                        End If

                        If p.VersionText = "7.1.7600.16386" Then
                            p.KB = 977239
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "NTBackup-Package-TopLevel"
                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = NTBackup

                        If FileType <> "ReferenceFile " Then
                            Other_Addition_is_installed = True
                            NTBackup_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "6.1.7600.16420" Then
                            p.KB = 974150
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "NtBackup-RestoreUtility-Package-TopLevel"
                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = NTBackup
                        If FileType <> "ReferenceFile " Then

                            Other_Addition_is_installed = True
                            NTBackup_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "6.1.7600.16444" Then
                            p.KB = 974674
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "RemoteServerAdministrationTools-Package-TopLevel-MergedCab", "RemoteServerAdministrationTools-Package-TopLevel"

                        If FileType <> "ReferenceFile " Then
                            RSAT_is_installed = True
                        End If

                        p.Is_RSAT_update = True

                        If p.VersionText = "6.1.7600.16385" Or p.VersionText = "6.1.7601.17514" Then
                            p.KB = 958830
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & "-RefreshPkg.msu"
                        End If
                    Case "RemoteServerAdministrationTools-Package"

                        If FileType <> "ReferenceFile " Then
                            RSAT_is_installed = True
                        End If

                        p.Is_RSAT_update = True


                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 958830
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & "-RefreshPkg.msu"
                        End If

                    Case "Security-WindowsActivationTechnologies-Package"
                        p.Is_Other_Addition_name = WindowsActivation
                        p.Is_Other_Addition_update = True

                        If FileType <> "ReferenceFile " Then

                            Other_Addition_is_installed = True
                            WindowsActivation_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "7.1.7600.16395" Then
                            p.KB = 971033
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "ServerCore-Package"
                        FoundationType = W2008R2CORE
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "ServerHomeStandardEdition-Codec-Package-TopLevel"
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 2390772
                            p.filename = "(included)"
                            p.StatusOfPack = "OK"
                            p.StatusInfoOfPack = "included in OS"

                        End If
                    Case "Server-LanguagePack-Package", "Server-Refresh-LanguagePack-Package"
                        If p.Language = "en-US" Then
                            English_lp_installed = True
                        End If
                        If FoundationType = 0 Then
                            FoundationType = W2008R2
                        End If
                        If p.VersionText = "6.1.7601.17514" Then
                            p.KB = 976932
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"

                        End If

                    Case "VirtualPC-Package-TopLevel-MergedCab", "VirtualPC-Package-TopLevel"
                        If FileType <> "ReferenceFile " Then
                            VPC_is_installed = True
                        End If

                        p.Is_VPC_update = True


                        If p.VersionText = "7.1.7600.16393" Or p.VersionText = "7.1.7601.17514" Then
                            p.KB = 958559
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & "-RefreshPkg.msu"
                        End If

                    Case "VirtualPC-Package"
                        If FileType <> "ReferenceFile " Then
                            VPC_is_installed = True
                        End If

                        p.Is_VPC_update = True


                        If p.VersionText = "7.1.7601.17514" Then
                            p.KB = 958559
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & "-RefreshPkg.msu"
                        End If

                    Case "WSUS-BPA-Package-TopLevel"

                        p.Is_BPA_update = True
                        p.Is_BPA_Name = "Windows Server Update Services (WSUS)"

                        p.Is_Other_Addition_update = True
                        p.Is_Other_Addition_name = ClientBPA


                        If FileType <> "ReferenceFile " Then
                            ClientBPA_is_installed = True
                            ServerBPA_is_installed = True
                            ServerAddition_is_installed = True

                            If Not ServerBPA_Txt.Contains("WSUS" & vbCrLf) Then
                                ServerBPA_Txt = ServerBPA_Txt & "WSUS" & vbCrLf
                            End If
                        End If


                        If p.VersionText = "7.1.7600.16399" Then
                            p.KB = 981390
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "WindowsHomeServer-Product"
                        FoundationType = WHS2011
                        If p.VersionText = "6.1.8800.16385" Then
                            p.KB = 0
                            p.filename = "(included)"
                        End If

                    Case "Winhelp-Update-Client-TopLevel"
                        p.Is_Other_Addition_name = WinHelp
                        p.Is_Other_Addition_update = True

                        If FileType <> "ReferenceFile " Then
                            Other_Addition_is_installed = True
                            WinHelp_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "6.1.0.1" Then
                            p.KB = 917607
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                        End If

                    Case "Winhelp-Update-Server-TopLevel"
                        p.Is_Other_Addition_name = WinHelp
                        p.Is_Other_Addition_update = True

                        If FileType <> "ReferenceFile " Then

                            Other_Addition_is_installed = True
                            WinHelp_is_installed = True

                            If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                            End If
                        End If

                        If p.VersionText = "6.1.0.1" Then
                            p.KB = 917607
                            p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & "-server.msu"
                        End If

                    Case "WUClient-SelfUpdate-ActiveX", "WUClient-SelfUpdate-Aux-TopLevel", "WUClient-SelfUpdate-Core-TopLevel"
                        If FileType <> "ReferenceFile " Then
                            WUA_is_installed = True
                        End If

                        p.Is_WUA_update = True


                        ' The KB depends only on the version text. An unlisted version keeps the
                        ' KB the record already had, while the file name is built from the package
                        ' name in every case.
                        Select Case p.VersionText
                            Case "7.4.7600.226"
                                ' Win 7 RTM version
                                p.KB = 949104
                            Case "7.4.7600.229"
                                ' Win 7 RTM QFE
                                p.KB = 982010
                            Case "7.6.7600.243"
                                ' new for KB 2595007 SCOPEMANAGER CLEANUP
                                p.KB = 2607070
                        End Select
                        p.filename = p.Name & ".cab"

                    Case "2460765-TopLevel", "2460767-TopLevel"
                        p.filename = "(included)"
                        FoundationType = WMS2011
                    Case Else
                        ' A LocalPack with the listed version gets the fixed KB, and its language
                        ' is the two characters at positions 11 and 12 of the name, after
                        ' "LocalPack" and one separator. Any other version with KB 0 gets -1, so
                        ' later steps can tell it from a known package.
                        If Mid(p.Name, 1, 9) = "LocalPack" Then
                            If p.VersionText = "6.1.7601.17514" Then
                                p.KB = 976932
                                p.filename = "Windows6.1-KB" & p.KB & "-" & p.Plattform & ".msu"
                                p.Language = Mid(p.Name, 11, 2)
                                ' Windows6.1-KB976932-x86.msu
                            Else
                                If p.KB = 0 Then
                                    p.KB = -1
                                End If
                            End If
                        Else
                            ' A name that starts with "Package_" but did not parse as a KB package
                            ' is marked BAD. Its KB is the negated number three characters after
                            ' the last underscore.
                            If Mid(p.Name, 1, 8) = "Package_" Then
                                p.StatusOfPack = "BAD"

                                If IsLDR_Pack = True Then
                                    ' For LDR names the backward search starts at Length - 3,
                                    ' before the "_BF" suffix. In "Package_x_KB1234567_BF" it
                                    ' finds the underscore at 10, so the text from 13,
                                    ' "1234567_BF", gives 1234567 through Val, and KB becomes
                                    ' -1234567. The non-LDR branch uses CDbl, which throws on text
                                    ' that is not numeric.
                                    p.KB = CLng(-Val(Mid$(p.Name, InStrRev(p.Name, "_", p.Name.Length - 3) + 3)))

                                Else
                                    p.KB = CLng(-CDbl(Mid$(p.Name, InStrRev(p.Name, "_") + 3)))
                                End If

                                p.StatusInfoOfPack = "A Problem has occurred during the installation of this " & p.ReleaseType & ". You must remove " & -p.KB & " and then try to add it again!"
                            Else
                                ' A "WinEmb-" feature pack sets the embedded foundation type
                                ' without checking whether one is already set.
                                If Mid(p.Name, 1, 7) = "WinEmb-" And p.ReleaseType = "Feature Pack" Then
                                    p.Is_Embedded_update = True
                                    p.KB = 976932
                                    Select Case p.Plattform
                                        Case "x86"
                                            FoundationType = W7Ex86
                                            Foundation_is_Embedded = True
                                        Case "x64"
                                            FoundationType = W7Ex64
                                            Foundation_is_Embedded = True
                                    End Select
                                Else
                                    If p.KB = 0 Then
                                        p.KB = -1
                                    End If
                                End If
                            End If
                        End If

                End Select
            Else
                ' generate filename
                p.filename = "Windows6.1-KB" & CStr(Math.Abs(p.KB))
                If p.Version.Build > 1 Then
                    If p.KB = 958488 Then
                        p.filename = p.filename & "-v6001"
                    Else
                        p.filename = p.filename & "-v" & CStr(p.Version.Build)
                    End If
                End If
                p.filename = p.filename & "-" & p.Plattform
                If p.Language <> "" Then
                    p.filename = p.filename & "-" & p.Language & ".msu"
                Else
                    p.filename = p.filename & ".msu"
                End If

                ' Versions 9.4 and 9.2 get a prefix on both name and file name. Only 9.4 also sets
                ' the IE9 flag.
                If p.Version.Major = 9 And p.Version.Minor = 4 Then
                    p.Name = "IE9-" & p.Name
                    p.filename = "IE9-" & p.filename
                    p.Is_IE9_update = True
                End If

                If p.Version.Major = 9 And p.Version.Minor = 2 Then
                    p.Name = "IE9BETA-" & p.Name
                    p.filename = "IE9BETA-" & p.filename
                End If

            End If

            ' This KB at this version gets a fixed file name with an "-old" suffix for its
            ' platform, replacing whatever was set above.
            If Math.Abs(p.KB) = 2545698 And p.VersionText = "6.1.1.3" Then
                If p.Plattform = "x64" Then
                    p.filename = "Windows6.1-KB2545698-x64-old.msu"
                Else
                    p.filename = "Windows6.1-KB2545698-x86-old.msu"
                End If
            End If

            ' The IE9 and IE8 lists are 1-based. A match needs the exact signed KB together with
            ' the right major version, so negative KBs of BAD rows match only if the list holds
            ' that negative value.
            For package1 = 1 To NumberOfIE9_updates
                If p.KB = IE9_Updates(package1) And p.Version.Major = 9 And p.Version.Minor = 4 Then
                    p.Is_IE9_update = True
                    Exit For
                End If
            Next package1

            For package1 = 1 To NumberOfIE8_updates
                If p.KB = IE8_Updates(package1) And p.Version.Major = 6 Then
                    p.Is_IE8_update = True
                    Exit For
                End If
            Next package1


            ' Only the first list entry with this KB is applied. The installed flags and the name
            ' list are updated only for three of the names, and only outside reference-file mode.
            For package1 = 1 To NumberOfOther_Addition_updates
                If p.KB = Other_Addition_Updates(package1).kb Then
                    p.Is_Other_Addition_update = True
                    p.Is_Other_Addition_name = Other_Addition_Updates(package1).name

                    If FileType <> "ReferenceFile " Then
                        Select Case Other_Addition_Updates(package1).name
                            Case BrowserChoice

                                BrowserChoice_is_installed = True
                                If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                    Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                                End If
                            Case SystemReadiness

                                SystemReadiness_is_installed = True
                                If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                    Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                                End If
                            Case AMDCoreParking

                                AMDCoreParking_is_installed = True
                                If Not Other_Addition_Txt.Contains(p.Is_Other_Addition_name & vbCrLf) Then
                                    Other_Addition_Txt = Other_Addition_Txt & p.Is_Other_Addition_name & vbCrLf
                                End If
                        End Select
                    End If
                    Exit For
                End If
            Next package1

            ' The counter is incremented before the store, which keeps PackInput 1-based with
            ' DataLines as its last used index.
            DataLines += 1
            eofline2 += 1
            PackInput(DataLines) = p

            eof2 = linenumber2 >= ainput.Length
        Loop
        ' An empty ErrorText tells the caller that the whole table was read. Every jump to cleanup
        ' skips this line and leaves the last message set.
        ErrorText = ""
' Jump target for every parse failure. It ends the sub with ErrorText and the records stored so
' far left as they are.
cleanup:

    End Sub

#End Region


End Module

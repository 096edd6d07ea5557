''' <summary>What the program writes and shows at its end (JOBS.md #10, #12, #13, #15).</summary>
Public Class OutputTests
    ''' <summary>
    ''' Checks the padded layout: every row as wide as the header, with no quotes or tabs, and each
    ''' field read by the position of its bracketed header name.
    ''' </summary>
    <Fact>
    Public Sub NotepadReportIsPaddedAndSkipsOkRows()
        Using app As New AppRun()
            ' Windows 7 Embedded x64, whose reference has the Embedded update 2539566.
            Save(app.File("packages.txt"), Table(Win7("amd64"),
                Win("WinEmb-FeaturePack-Package", "amd64", "6.1.7601.17514", "Feature Pack"),
                Kb("976902", "amd64", "6.1.1.17514"),
                Kb("2479943", "amd64", "6.1.1.0", "Security Update"),
                Kb("2511455", "amd64", "6.1.1.0", "Security Update")))
            app.Start("packages.txt")
            app.ContinueToOutputOptions()
            ' These two clicks switch the report to the padded layout and leave out rows whose
            ' state is OK, which the asserts on missing keys below rely on.
            app.Click("^Create output file for .Notepad$")
            app.Click("^Skip .OK. packages in output file$")
            app.ContinueToTheEnd()

            Dim report() As String = File.ReadAllLines(app.File("packages_OUT.TXT"))
            Dim header As String = report(0)
            ' A field runs from its header's start to the next header's start and is then trimmed,
            ' so State ends where StateRemarks begins and Type ends where State begins.
            Dim type As Integer = header.IndexOf("[BRITENIX-Type]"), state As Integer = header.IndexOf("[BRITENIX-State]")
            Dim remarks As Integer = header.IndexOf("[BRITENIX-StateRemarks]")
            Dim states As New Dictionary(Of String, String)
            For Each line As String In report
                ' Padding makes each row exactly the header's width; any other width would shift
                ' the columns that Substring reads.
                Assert.Equal(header.Length, line.Length)
                Assert.DoesNotContain("""", line)
                Assert.DoesNotContain(vbTab, line)
                ' The header row goes through this loop too and is stored under its own first
                ' word; none of the lookups below ask for it.
                Dim kb As String = line.Substring(0, line.IndexOf(" "c))
                ' A later row with the same KB overwrites an earlier one, so each key holds the
                ' last state seen for it.
                states(kb) = line.Substring(state, remarks - state).Trim()
                ' 2539566 is the Embedded update from the reference, added here because of the
                ' Embedded feature pack row.
                If kb = "2539566" Then Assert.Equal("Embedded", line.Substring(type, state - type).Trim())
            Next
            Assert.Equal("REMOVE/ADD", states("2511455"))
            Assert.Equal("ADD", states("2539566"))
            ' Missing keys show rows that the skip option dropped from the report.
            Assert.False(states.ContainsKey("2479943"))
            Assert.False(states.ContainsKey("976902"))
            ' The viewer log holds the command used to open the report, which here follows the
            ' Notepad choice.
            Assert.Equal("notepad packages_OUT.TXT", File.ReadAllText(app.File("viewer.log")).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub CopierDownloadsMissingX86Updates()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(Win7("x86"),
                Kb("976902", "x86", "6.1.1.17514"),
                Kb("2479943", "x86", "6.1.1.0", "Security Update")))
            app.Start("packages.txt")
            app.ContinueToOutputOptions()
            app.ContinueToTheEnd()

            Dim copier As String = File.ReadAllText(app.File("Copy_Files_2_add.cmd"))
            ' For this x86 update the copier writes a wget line that saves the file into the
            ' Normal subfolder of the work folder.
            Assert.Contains("wget --ignore-case -nd -P ""%Work_Folder%\Normal"" ""http://hotfixes.example/Windows.7/hotfixes/x86/Windows6.1-KB2506014-x86.msu""", copier)
            ' 2670667 has a link folder of its own for x86 clients. It also stands just before the last
            ' package, its LDR twin, which the forced-LDR step takes out (no LDR package is installed).
            Assert.Contains("""http://britenix-mirror.example/hotfix/x86/Client/Windows6.1-KB2670667-x86.msu""", copier)
            ' An x86 listing must bring no x64 file name or link folder into the copier.
            Assert.DoesNotContain("x64", copier)
        End Using
        ' A failed language update (BAD) whose file name is longer than the copier's column.
        Using app As New AppRun()
            ' In the expected name, amd64 becomes x64, the third version part 12345 becomes
            ' -v12345, the language sr-Latn-CS follows the architecture, and the x after the KB
            ' number is dropped.
            Save(app.File("packages.txt"), Table(Win7("amd64"), Kb("976902", "amd64", "6.1.1.17514"),
                {"Package_for_KB2479943x~31bf3856ad364e35~amd64~sr-Latn-CS~6.1.12345.0", "Installed", "Update", ""}))
            app.Start("packages.txt")
            app.ContinueToOutputOptions()
            app.ContinueToTheEnd()
            ' The row is written as an xcopy from the repository path, and /y overwrites any copy
            ' already in the Normal folder.
            Assert.Contains("xcopy ""%Repo_Path%\Windows6.1-KB2479943-v12345-x64-sr-Latn-CS.msu"" ""%Work_Folder%\Normal"" /y",
                File.ReadAllText(app.File("Copy_Files_2_add.cmd")))
        End Using
    End Sub

    <Fact>
    Public Sub RtmPackageEndsWithTheCleanupWarning()
        Using app As New AppRun()
            ' The listing holds a superseded Foundation package at the RTM version 6.1.7600.16385
            ' next to the SP1 package 976902.
            Save(app.File("packages.txt"), Table(Win7("amd64"),
                Kb("976902", "amd64", "6.1.1.17514"),
                Win("Foundation-Package", "amd64", "6.1.7600.16385", "Foundation", state:="Superseded")))
            app.Start("packages.txt")
            app.ContinueToOutputOptions()
            app.Click("^Continue$")
            app.WaitFor("^Program End$", 90)
            app.Click("^Exit$")
            ' Instead of the scripts, the run ends with the warning that names the DISM
            ' superseded-cleanup command.
            app.WaitFor("^!! WARNING !!$")
            Assert.True(app.Shows("DISM.exe /online /Cleanup-Image /spsuperseded /hidesp"))
            app.Click("^Exit$")
            Assert.True(app.Ended())
            ' With this warning, neither the remover script nor the copier script is written.
            Assert.False(File.Exists(app.File("Remove_OLD.cmd")))
            Assert.False(File.Exists(app.File("Copy_Files_2_add.cmd")))
        End Using
    End Sub

    <Fact>
    Public Sub UnwritableReportEndsInTheErrorDialogBeforeTheOptions()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(Win7("amd64"), Kb("976902", "amd64", "6.1.1.17514")))
            ' A folder where the report would go: it can't be opened for writing.
            Directory.CreateDirectory(app.File("packages_OUT.TXT"))
            app.Start("packages.txt")
            app.Click("^Yes$")
            ' The error dialog comes before the check options, so the first options dialog must
            ' never appear.
            app.WaitFor("packages_OUT.TXT' is denied")
            Assert.False(app.Shows("^Select Check Options 1$"))
            app.Click("^Exit$")
            Assert.True(app.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub UpdaterScriptPointsAtTheCopyToFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "uc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            ' The Copy-to text box on the getout form is set directly, and create_updater_cmd
            ' takes it as the work folder without any dialog running.
            MainProgram.getout.Copy_to_Dir.Text = folder
            MainProgram.create_updater_cmd("Normal")
            Dim script As String = File.ReadAllText(Path.Combine(folder, "update_Normal.cmd"))
            ' The folder is written literally after set Work_Folder= and is followed by a bare LF;
            ' no upper-case WORK_FOLDER text may be left.
            Assert.Contains("set Work_Folder=" & folder & vbLf, script)
            Assert.DoesNotContain("WORK_FOLDER", script)
            Assert.Contains("""%Work_Folder%\Normal\*.msu""", script)
            Assert.Contains("""%Work_Folder%\Normal\*.cab""", script)
            Assert.Contains("Normal updates are installed", script)
            ' Writing the script also creates the Normal subfolder under the Copy-to folder.
            Assert.True(Directory.Exists(Path.Combine(folder, "Normal")))
            ' A script that cannot be opened fails with its own error, not a later one.
            Directory.CreateDirectory(Path.Combine(folder, "update_LDR.cmd"))
            Assert.Throws(Of UnauthorizedAccessException)(Sub() MainProgram.create_updater_cmd("LDR"))
        Finally
            ' A recursive delete removes the scripts and subfolders that the calls created.
            Directory.Delete(folder, True)
        End Try
    End Sub
End Class

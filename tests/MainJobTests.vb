''' <summary>
''' The main job end to end: a Windows 7 x64 listing on the command line, every dialog answered
''' with clicks, the report and the scripts written, the report opened with the Excel stand-in.
''' </summary>
Public Class MainJobTests
    Private Shared Function Cells(line As String) As String()
        Return Array.ConvertAll(line.Split(ControlChars.Tab), Function(c) c.Trim(""""c))
    End Function

    ''' <summary>The BRITENIX-State of the report row with that KB and package name.</summary>
    Private Shared Function State(report() As String, kb As String, name As String) As String
        For Each line As String In report
            Dim c() As String = Cells(line)
            If c(0) = kb AndAlso c(5) = name Then Return c(11)
        Next
        Return "(missing)"
    End Function

    <Fact>
    Public Sub ComparesWritesReportAndScriptsAndOpensTheReport()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(
                Win7("amd64"),
                Kb("976902", "amd64", "6.1.1.17514"),
                Kb("2479943", "amd64", "6.1.1.0", "Security Update"),
                Kb("2511455", "amd64", "6.1.1.0", "Security Update"),
                Kb("2560656", "amd64", "6.1.1.0", "Security Update"),
                Kb("2560656", "amd64", "6.1.2.0", "Security Update"),
                Kb("954430", "amd64", "6.1.1.0"),
                Kb("2552343_BF", "amd64", "6.1.1.0", "Hotfix")))
            Directory.CreateDirectory(app.File("up"))
            app.Start("packages.txt /up-dir:" & app.File("up"))

            app.Click("^Yes$")
            app.WaitFor("^Select Check Options 1$")
            app.Click("ignore any packages of the reference")
            app.Click("^Continue$")
            app.WaitFor("^Select Check Options 2$")
            app.Click("^use 'forced LDR install' packages$")
            app.Click("^Continue$")
            app.WaitFor("^Overview 2$", 90)
            app.Click("^Continue$")
            app.WaitFor("^Select Output Options$")
            app.Click("^Create Update.cmd$")
            ' Browsing for the Copy-to folder and keeping it (OK) leaves Create Update.cmd checked.
            app.ClickAt(app.WaitFor("^Output Options$"), 332, 289)
            app.WaitFor("^Browse For Folder$")
            app.Click("^OK$")
            app.Click("^Continue$")
            app.WaitFor("^Program End$", 90)
            app.Click("^Exit$")
            app.WaitFor("^Info Message$")
            Assert.True(app.Shows("<Update.cmd>"))
            app.Click("^Exit$")
            Assert.True(app.Ended())

            Dim report() As String = File.ReadAllLines(app.File("packages_OUT.TXT"))
            Assert.Equal("OK", State(report, "2479943", "2479943"))
            Assert.Equal("KEEP", State(report, "976902", "976902"))
            Assert.Equal("REMOVE/ADD", State(report, "2511455", "2511455"))
            Assert.Equal("REMOVE", State(report, "954430", "954430"))
            Assert.Equal("ADD", State(report, "2506014", "2506014"))
            ' The installed LDR package, with forced LDR packages turned off.
            Assert.Equal("REMOVE/FORCED", State(report, "2552343", "BF_2552343"))
            ' Forced LDR packages off: the reference's LDR twin of 2670667 is dropped, 2670667 stays.
            Assert.Equal("ADD", State(report, "2670667", "2670667"))
            Assert.Equal("(missing)", State(report, "2670667", "BF_2670667"))
            ' Superseded in the reference, with "Don't ignore any" checked.
            Assert.Equal("OK/IGNORE", State(report, "2524977", "2524977"))

            Dim remover As String = File.ReadAllText(app.File("Remove_OLD.cmd"))
            For Each identity As String In {"KB954430~", "KB2511455~", "KB2560656~31bf3856ad364e35~amd64~~6.1.1.0", "KB2552343_BF~"}
                Assert.Contains("/packagename:Package_for_" & identity, remover)
            Next
            Assert.DoesNotContain("KB2479943", remover)

            Dim copier As String = File.ReadAllText(app.File("Copy_Files_2_add.cmd"))
            Assert.Contains("Windows6.1-KB2506014-x64.msu", copier)
            Assert.Contains("Windows6.1-KB2511455-v2-x64.msu", copier)
            Assert.Contains("Windows6.1-KB2670667-x64.msu", copier)
            Assert.DoesNotContain("KB2524977", copier)

            For Each script As String In {"Update.cmd", "update_Normal.cmd", "update_LDR.cmd"}
                Assert.True(File.Exists(Path.Combine(app.File("up"), script)), script)
            Next
            Assert.Equal("excel packages_OUT.TXT", File.ReadAllText(app.File("viewer.log")).Trim())
        End Using
    End Sub
End Class

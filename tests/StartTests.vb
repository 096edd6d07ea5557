''' <summary>Starting the program: the notice dialog, the command line and choosing the input (JOBS.md #1 to #4).</summary>
Public Class StartTests
    <Fact>
    Public Sub NoticeDialogNoEndsWithoutWritingAnything()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(Win7("amd64")))
            app.Start("packages.txt")
            app.WaitFor("^Security Advice$")
            Assert.True(app.Shows("This program is still a BETA-test version"))
            Assert.False(app.Shows("SP1 installed"))
            app.Click("^No$")
            Assert.True(app.Ended())
            Assert.Equal({app.File("packages.txt")}, Directory.GetFileSystemEntries(app.Folder))
        End Using
    End Sub

    <Fact>
    Public Sub OnWindows7Sp1WithAdminRightsItOffersToCreateTheListing()
        Using app As New AppRun()
            app.Start("", "6.1.7601 SP1 workstation")
            app.WaitFor("^Win7, SP1 installed$")
            app.Click("^Yes$")
            app.WaitFor("^Admin rights found!$")
            Assert.True(app.Shows("SP1 found on your system! Create the Packages-file automatically"))
            app.Click("^No$")
            app.WaitFor("^Enter Filename:$")
            app.Click("^Cancel$")
            Assert.True(app.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub RepoAndUpdateFoldersFromTheCommandLine()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(Win7("amd64"), Kb("2479943", "amd64", "6.1.1.0", "Security Update")))
            Dim repo As String = app.File("repo"), missing As String = app.File("missing")
            Directory.CreateDirectory(repo)
            ' A Windows folder ending in "\" (written "\\" on this shell-like command line).
            app.Start("packages.txt /repo-dir:" & repo & "\\ /up-dir:" & missing)
            ' The program's message box (its text is drawn, not a window of its own) comes first.
            app.WaitFor("^UpdateChecker$")
            app.Click("^OK$")
            app.ContinueToOutputOptions()
            ' The trailing "\" is cut from the repository folder; the missing folder is kept.
            Assert.True(app.Shows("^" & repo & "$"))
            Assert.True(app.Shows("^" & missing & "$"))
            app.Click("^Exit$")
            Assert.True(app.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub InputFileIsAskedForWhenNoneIsGiven()
        Using app As New AppRun()
            Save(app.File("mine.txt"), Table(Win7("amd64"), Kb("2479943", "amd64", "6.1.1.0", "Security Update")))
            app.Start("")
            app.Click("^Yes$")
            app.WaitFor("^Enter Filename:$")
            Assert.False(app.Shows("^Admin rights found!$"))
            app.TypeInto("^Packages.txt$", "mine.txt")
            app.Key("Tab")
            ' Emptied, the box takes back the last name when the focus leaves it.
            app.TypeInto("^Packages.txt$", "")
            app.Key("Tab")
            app.Click("^Continue$")
            app.WaitFor("^Select Check Options 1$")
            app.Click("^Exit$")
            Assert.True(app.Ended())
        End Using
        Using app As New AppRun()
            app.Start("")
            app.Click("^Yes$")
            app.WaitFor("^Enter Filename:$")
            app.Click("^Cancel$")
            Assert.True(app.Ended())
            Assert.Empty(Directory.GetFileSystemEntries(app.Folder))
        End Using
    End Sub
End Class

''' <summary>Check Options 2 and Output Options (JOBS.md #8 and #9).</summary>
Public Class DialogTests
    <Fact>
    Public Sub ShowTotalsSwitchesTheCountersAndBack()
        Using app As New AppRun()
            ' 2475792 is an IE8 update.
            Save(app.File("packages.txt"), Table(Win7("amd64"), Kb("2475792", "amd64", "6.1.1.0", "Security Update")))
            app.Start("packages.txt")
            app.Click("^Yes$")
            app.WaitFor("^Select Check Options 1$")
            app.Click("^Continue$")
            app.WaitFor("^Select Check Options 2$")
            ' Check Options 1 stands beside it, with its counters.
            Assert.True(app.Shows("^1   \+0   -0   IE8$"))
            app.Click("^Show Totals$")
            app.WaitFor("^Show Details$")
            Assert.True(app.Shows("^1   IE8$"))
            app.Click("^Show Details$")
            app.WaitFor("^Show Totals$")
            Assert.True(app.Shows("^1   \+0   -0   IE8$"))
        End Using
    End Sub

    ''' <summary>The top of the first red (BAD) row in the summary list of the Output Options window.</summary>
    Private Shared Function BadRowTop(app As AppRun, form As String) As Integer
        ' The list stands at 355,162 (200 x 194) in the form, as the designer places it.
        Using picture As Drawing.Bitmap = app.Picture(form)
            For y As Integer = 162 To 355
                Dim c As Drawing.Color = picture.GetPixel(365, y)
                If c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60 Then Return y
            Next
        End Using
        Return -1
    End Function

    ''' <summary>Whether most of the Copy-to folder box (34,280, 282 x 21 in the form) is red.</summary>
    Private Shared Function CopyToBoxIsRed(app As AppRun, form As String) As Boolean
        Dim red As Integer = 0
        Using picture As Drawing.Bitmap = app.Picture(form)
            For x As Integer = 36 To 313
                For y As Integer = 283 To 298
                    Dim c As Drawing.Color = picture.GetPixel(x, y)
                    If c.R > 200 AndAlso c.G < 60 AndAlso c.B < 60 Then red += 1
                Next
            Next
        End Using
        Return red > 278 * 16 / 2
    End Function

    <Fact>
    Public Sub SummaryListSortsByColumnAndMissingCopyToFolderTurnsRed()
        Using app As New AppRun()
            Save(app.File("packages.txt"), Table(Win7("amd64"),
                {"Package_1_for_KB2479943~31bf3856ad364e35~amd64~~6.1.1.0", "Installed", "Security Update", ""},
                Kb("976902", "amd64", "6.1.1.17514"), Kb("954430", "amd64", "6.1.1.0"), Kb("2511455", "amd64", "6.1.1.0", "Security Update")))
            Directory.CreateDirectory(app.File("up"))
            app.Start("packages.txt /up-dir:" & app.File("up"))
            app.ContinueToOutputOptions()
            Dim form As String = app.WaitFor("^Output Options$")

            ' The list comes sorted by state, BAD third. A click on the BRITENIX-State header reverses
            ' the order, a second one restores it.
            Dim ascending As Integer = BadRowTop(app, form)
            Assert.True(ascending > 0)
            app.ClickAt(form, 390, 172)
            Dim descending As Integer = BadRowTop(app, form)
            Assert.True(descending > ascending, ascending & " then " & descending)
            app.ClickAt(form, 390, 172)
            Assert.Equal(ascending, BadRowTop(app, form))

            app.Click("^Create Update.cmd$")
            Assert.False(CopyToBoxIsRed(app, form))
            app.TypeInto("^" & app.File("up") & "$", app.File("nowhere"))
            Assert.True(CopyToBoxIsRed(app, form))
            app.Click("^Continue$")
            app.WaitFor("^Program End$", 90)
            app.Click("^Exit$")
            app.WaitFor("^Info Message$")
            Assert.True(app.Shows("<Copy_Files_2_add.cmd>"))
            ' Create Update.cmd was unchecked with the folder gone red.
            Assert.False(app.Shows("<Update.cmd>"))
            app.Click("^Exit$")
            Assert.True(app.Ended())
        End Using
    End Sub
End Class

''' <summary>The rules that lock the option boxes, on the dialogs themselves (JOBS.md #7 to #9).</summary>
Public Class OptionBoxRuleTests
    <Fact>
    Public Sub MasterBoxesLeaveTheBoxesLockedAsNotApplicableUnchecked()
        Try
            ' Server Core: WUA cannot be installed.
            MainProgram.FoundationTypeInp = MainProgram.W2008R2CORE
            Using form As New Get_Check_Options1()
                form.Show()
                Assert.False(form.Check_for_WUA.Enabled)
                form.Do_not_ignore_any.Checked = True
                Assert.False(form.Check_for_WUA.Checked)
                Assert.True(form.Check_for_ServerAddition.Checked)
            End Using
            ' Embedded: Fmapi and Windows Activation don't apply.
            MainProgram.FoundationTypeInp = MainProgram.W7Ex64
            MainProgram.Foundation_is_Embedded = True
            Using form As New Get_Check_Options1()
                form.Show()
                form.Check_for_Other_Addition.Checked = True
                Assert.False(form.Check_for_Fmapi.Checked)
                Assert.False(form.Check_for_WindowsActivation.Checked)
                Assert.True(form.Check_for_SystemReadiness.Checked)
            End Using
        Finally
            MainProgram.FoundationTypeInp = 0
            MainProgram.Foundation_is_Embedded = False
            ' The closed windows leave the display only as their messages are handled.
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    <Fact>
    Public Sub GdrLdrAndRemoteFxStayLockedWhileTheirGatesAreOff()
        Try
            ' Server 2008 R2 Core: Hyper-V applies, remoteFX doesn't.
            MainProgram.FoundationTypeInp = MainProgram.W2008R2CORE
            MainProgram.Check_for_superseded = True
            Using form As New Get_Check_Options2()
                ' Main unchecks the forced LDR box before the dialog first shows when no LDR package is counted.
                form.CheckBox_BF.Checked = False
                form.Show()
                Assert.False(form.Check_GDR_LDR.Enabled)
                Assert.False(form.USE_remoteFX.Enabled)
                form.USE_HyperV.Checked = False
                form.USE_HyperV.Checked = True
                Assert.False(form.USE_remoteFX.Enabled)
            End Using
        Finally
            MainProgram.FoundationTypeInp = 0
            MainProgram.getop1.Hide()
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    <Fact>
    Public Sub WithoutExcelTheNotepadFormatIsChosen()
        Try
            MainProgram.Open_in_Excel_possible = False
            MainProgram.Open_in_Notepad_possible = True
            Using form As New Get_Output_Options()
                form.Show()
                Assert.True(form.Create_Outputfile_Notepad.Checked)
                Assert.False(form.Create_Outputfile_Excel.Checked)
                Assert.Contains("Notepad", form.OpenFile.Text)
                Assert.True(form.OpenFile.Enabled)
            End Using
        Finally
            MainProgram.Open_in_Notepad_possible = False
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub
End Class

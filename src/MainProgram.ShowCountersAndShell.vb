' Refreshes the count readouts on two forms from three parallel counter arrays, and runs an
' external program with a hidden window, returning its exit code. show_counters moves one shared
' index through Counters_in, Counters_ADD and Counters_remove in a fixed order, and each position
' feeds one named text control. The arrays, and whatever fills them, must keep that same position
' order or the figures land in the wrong boxes. A caption on getop2.ShowTotal chooses between a
' per-row breakdown and net totals. ShellWithErrorLevelCode blocks its caller until the launched
' program ends.
Partial Module MainProgram

    ''' <summary>
    ''' Writes one row per counter position, from index 0 through 38, so each of the three arrays
    ''' needs at least 39 elements. Both branches visit the positions in the same order and differ
    ''' only in how each row is formatted.
    ''' </summary>
    Sub show_counters()

        ' Static keeps the value between calls, so it survives after this method overwrites
        ' DataLinesOut below.
        Static ttlinput As Long = 0

        ' The read happens before DataLinesOut is replaced with the post-cleanup total. Val
        ' returns 0 for text that does not start with a number, so the read is tried again on each
        ' later call until a nonzero value is captured.
        If ttlinput = 0 Then
            ttlinput = CLng(Val(getop2.DataLinesOut.Text))
        End If

        Dim i As Integer = 0
        ' When the button caption is anything other than "Show Details", each row shows its input
        ' count with the added and removed counts beside it. Only the exact caption "Show Details"
        ' selects the net-total view in the Else branch.
        If getop2.ShowTotal.Text <> "Show Details" Then
            getop2.Output_Text.Text = "after Cleanup :"
            ' Position 0 is the overall line count and is shown the same way in both branches: the
            ' net figure plus separate new and removed counts. For example, in=120, add=5 and
            ' remove=20 gives 105, with 5 and 20 in the side boxes.
            getop2.DataLinesOut.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            getop2.New_NUM.Text = CStr(Counters_ADD(i))
            getop2.Removed_NUM.Text = CStr(Counters_remove(i))
            i += 1
            ' The detail format for the same example values is "120   +5   -20". The & operator
            ' turns the Long values into text. Rows for IE8 and IE9 add a suffix so those two
            ' boxes can be told apart.
            getop2.BF_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.IE8_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i) & "   IE8"
            i += 1
            getop1.IE9_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i) & "   IE9"
            i += 1
            getop1.RSAT_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.ADLDS_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.VPC_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.WIF_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.WUA_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.ADFS_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.MediaServer_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
            getop1.ServerBPA_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.SystemReadiness_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.WinHelp_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.Fmapi_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.MSAgent_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.NTBackup_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.BrowserChoice_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.WindowsActivation_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.ClientBPA_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.WinMan_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            ' Positions are not grouped by form: Cluster at index 21 goes to getop2,
            ' AMDCoreParking at 22 goes back to getop1, and the rows from 23 onward all go to
            ' getop2.
            getop2.Cluster_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop1.AMDCoreParking_TEXT.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.Driver_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.Embedded_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.HyperV_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.IIS_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.MSMQ_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.NFS_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.remoteFX_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.SNMP_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.SUA_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.WMP_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.GroupP_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.VMdriver_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.Superseded_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            getop2.NoCat_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1

            ' After NoCat at index 36, i is 37, and this extra step skips index 37 entirely. As a
            ' result, GDRLDR reads index 38, and that skip has to match in the Else branch.
            i += 1
            getop2.GDRLDR_NUM.Text = Counters_in(i) & "   +" & Counters_ADD(i) & "   -" & Counters_remove(i)
            i += 1
        Else
            getop2.Output_Text.Text = "after Cleanup :"
            ' In net mode every row after position 0 shows only in + add − remove. For example,
            ' 120 + 5 − 20 displays as "105".
            getop2.DataLinesOut.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            getop2.New_NUM.Text = CStr(Counters_ADD(i))
            getop2.Removed_NUM.Text = CStr(Counters_remove(i))
            i += 1
            getop2.BF_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            ' CStr has already produced a String, so + here joins text rather than adding numbers,
            ' giving "105   IE8".
            getop1.IE8_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i)) + "   IE8"
            i += 1
            getop1.IE9_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i)) + "   IE9"
            i += 1
            getop1.RSAT_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.ADLDS_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop1.VPC_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.WIF_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.WUA_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.ADFS_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop1.MediaServer_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.ServerBPA_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.SystemReadiness_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.WinHelp_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop1.Fmapi_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.MSAgent_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.NTBackup_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.BrowserChoice_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1


            getop1.WindowsActivation_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop1.ClientBPA_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop1.WinMan_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop2.Cluster_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop1.AMDCoreParking_TEXT.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            getop2.Driver_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.Embedded_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.HyperV_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.IIS_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.MSMQ_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.NFS_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.remoteFX_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.SNMP_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.SUA_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.WMP_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.GroupP_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.VMdriver_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.Superseded_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1
            getop2.NoCat_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

            ' This is the same skip of index 37 as in the detail branch, keeping GDRLDR on index
            ' 38.
            i += 1
            getop2.GDRLDR_NUM.Text = CStr(Counters_in(i) + Counters_ADD(i) - Counters_remove(i))
            i += 1

        End If

        ' Repaints both forms right away, so the new figures appear even if the caller keeps the
        ' UI thread busy afterwards.
        getop1.Update()
        getop2.Update()

        Return
    End Sub

    ''' <summary>
    ''' Runs ProcessPath with Arguments and returns the program's exit code. It returns 0 if
    ''' anything throws, so a 0 cannot tell a launch failure apart from a program that exited with
    ''' 0.
    ''' </summary>
    Public Function ShellWithErrorLevelCode(ProcessPath As String, Arguments As String) As Integer
        Dim exitCode As Integer = 0
        Try
            Dim proc = New Process()
            proc.StartInfo.Arguments = Arguments
            proc.StartInfo.FileName = ProcessPath
            ' The hidden window style keeps a console program from flashing a window while it
            ' runs.
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            proc.Start()
            ' Waits with no timeout, so a program that never exits blocks this call and its caller
            ' indefinitely.
            proc.WaitForExit()
            ' ExitCode is only available after the process has exited, which is why it is read
            ' after WaitForExit and before Close releases the process handle.
            exitCode = proc.ExitCode
            proc.Close()
        Catch ex As Exception
            'ignore
        End Try
        ' If an exception was thrown, this is still the initial 0, because exitCode is only
        ' assigned once the process has finished.
        Return exitCode
    End Function

End Module

' Helpers for a 1-based Package array: one checks a comma-separated list of KB numbers against the
' packages, one sorts the array, and one finds a run of matching entries; two more delete a file
' and write a .cmd script. SortPack sorts by KB first, because FindFirst stops scanning at the
' first larger KB. It then calls FindFirst to find each run of equal KB, and later each run of
' equal KB and Name, and orders the entries inside that run. The file and script helpers read
' their paths from getout's text fields and offer a retry prompt on error number 57.
Partial Module MainProgram


    ''' <summary>
    ''' Returns 1 when every listed KB has a package not added from a reference, and 0 when some are
    ''' missing. It returns -1 only when the rebuilt Not_updated text equals the input exactly. For
    ''' example, input "7" with nothing installed gives "7" and so -1. Input "7,8" with nothing
    ''' installed gives "7, 8", which differs from the input, so 0.
    ''' </summary>
    Public Function test_if_all_newest_updates_are_installed(ByRef Pack() As Package, DataLines As Long, New_updates As String, ByRef Not_updated As String) As Integer
        Dim fnr As Integer
        Dim pos As Integer
        ' Has one slot per comma-separated piece plus slot 0, which stays unused because the loop
        ' starts at 1.
        Dim updatesarr(Split(New_updates, ",").Length) As Long
        Dim temp As String

        ' New_updates is used up by the parsing loop, so the original text is kept for the final
        ' comparison.
        temp = New_updates

        test_if_all_newest_updates_are_installed = -1
        fnr = 0
        Not_updated = ""

        'puts the text in the list
        Do While Len(New_updates) > 0
            pos = InStr(New_updates, ",")
            fnr = fnr + 1
            If pos = 0 Then
                updatesarr(fnr) = Val(New_updates)
                Exit Do
            Else
                updatesarr(fnr) = Val(Mid(New_updates, 1, pos - 1))
                New_updates = Mid(New_updates, pos + 1)
            End If
        Loop

        Dim isinstalled As Boolean
        Dim fnr2 As Long
        For pos = 1 To fnr
            isinstalled = False
            For fnr2 = 1 To DataLines
                ' Pack is read from 1 to DataLines, so the caller must fill those slots.
                If Pack(fnr2).KB = updatesarr(pos) And Pack(fnr2).Is_added_from_Ref = False Then
                    isinstalled = True
                    Exit For
                End If
            Next fnr2
            If isinstalled = False Then
                If Not_updated = "" Then
                    Not_updated = updatesarr(pos)
                Else
                    Not_updated = Not_updated & ", " & updatesarr(pos)
                End If
            End If
        Next pos

        Select Case Not_updated
            Case ""
                test_if_all_newest_updates_are_installed = 1
            Case temp
                test_if_all_newest_updates_are_installed = -1
            Case Else
                test_if_all_newest_updates_are_installed = 0
        End Select
    End Function

    ''' <summary>
    ''' Loops only when error 57 occurs and the user picks Retry; Cancel ends the program. Any other
    ''' exception is ignored and the sub returns.
    ''' </summary>
    Public Sub delete_file(filename_and_path As String)
        Dim Answer As Integer
        Do
            Try
                If My.Computer.FileSystem.FileExists(filename_and_path) Then My.Computer.FileSystem.DeleteFile(filename_and_path)
            Catch ex As Exception
                If Err.Number = 57 Then
                    Answer = MsgBox(Err.Description & vbCrLf & vbCrLf, vbRetryCancel + vbQuestion)
                    If Answer = MsgBoxResult.Retry Then
                        'retry
                        Continue Do
                    Else
                        End
                    End If
                End If
            End Try
            Exit Do
        Loop
    End Sub
    Public Sub create_updater_cmd(type As String)
        Dim Answer As Integer
        Dim sw As System.IO.StreamWriter = Nothing
        Dim enc As New System.Text.ASCIIEncoding
        Dim cmd_file() As String
        getout.Outputfilename.Text = getout.Copy_to_Dir.Text & "\update_" & type & ".cmd"
        Select Case type
            Case "Normal"
                cmd_file = My.Resources.Update_Normal.Split(vbCrLf)
            Case Else
                cmd_file = My.Resources.Update_LDR.Split(vbCrLf)
        End Select
        If cmd_file.Length = 0 Then
            Exit Sub
        End If

        If My.Computer.FileSystem.DirectoryExists(getout.Copy_to_Dir.Text) = False Then My.Computer.FileSystem.CreateDirectory(getout.Copy_to_Dir.Text)
        If My.Computer.FileSystem.DirectoryExists(getout.Copy_to_Dir.Text & "\" & type) = False Then My.Computer.FileSystem.CreateDirectory(getout.Copy_to_Dir.Text & "\" & type)
        'open file
        Do
            Try
                ' Opens with append False, so an existing script is overwritten, in ASCII.
                sw = My.Computer.FileSystem.OpenTextFileWriter(getout.Outputfilename.Text, False, enc)
            Catch ex As Exception
                If Err.Number = 57 Then
                    Answer = MsgBox(Err.Description & vbCrLf & vbCrLf, vbRetryCancel + vbQuestion)
                    If Answer = MsgBoxResult.Retry Then
                        Continue Do
                    Else
                        End
                    End If
                End If
                ' Any other error goes to the caller, which shows it.
                Throw
            End Try
            Exit Do
        Loop
        For Answer = 0 To 5
            sw.WriteLine(cmd_file(Answer))
        Next Answer
        sw.WriteLine("        set Work_Folder=" & getout.Copy_to_Dir.Text)
        For Answer = 7 To (cmd_file.Length - 1)
            sw.WriteLine(cmd_file(Answer))
        Next Answer
        sw.WriteLine("        echo    " & type & " updates are installed")
        sw.WriteLine("        pause")
        sw.Close()
    End Sub

    ''' <summary>
    ''' Array.Sort uses 0-based copies of the keys and positions, mapped back to 1-based slots. With
    ''' KBs 5,3,5 it gives slot 2 first, then the two 5s in no guaranteed order, which is why the
    ''' Name pass follows. Pack2(0) serves as the swap slot.
    ''' </summary>
    Public Sub SortPack(ByRef datalines As Long, ByRef Pack() As Package)
        Dim KBarr(datalines - 1) As Long
        Dim indexarr(datalines - 1) As Long
        Dim i As Long
        Dim First As Long, Last As Long
        Dim dummy As Long
        Dim Pack2() As Package
        ReDim Pack2(datalines)

        For i = 0 To datalines - 1
            KBarr(i) = Pack(i + 1).KB
            indexarr(i) = i + 1
        Next i
        System.Array.Sort(KBarr, indexarr)

        For i = 1 To datalines
            Pack2(i) = Pack(indexarr(i - 1))
        Next i
        For i = 1 To datalines
            Pack(i) = Pack2(i)
        Next i

        ' Each run of equal KB is ordered by Name through pairwise swaps. Setting i = Last makes
        ' Next i continue after the run.
        For i = 1 To (datalines - 1)
            'find matching KBb
            First = FindFirst(Pack(i).KB, "nocheck", "nocheck", "nocheck", Pack, i, datalines, Last, dummy)
            If dummy > 1 Then
                For dummy = First To (Last - 1)
                    For First = dummy + 1 To Last
                        If Pack(First).Name < Pack(dummy).Name Then
                            Pack2(0) = Pack(First)
                            Pack(First) = Pack(dummy)
                            Pack(dummy) = Pack2(0)
                        End If
                    Next First
                Next dummy
                i = Last
            End If
        Next i
        ' Within each equal KB and Name run, CompVersion returning 1 moves that entry earlier, so
        ' newer versions come first. On equal versions, the larger ReleaseType comes first.
        For i = 1 To (datalines - 1)
            'find matching KBb
            First = FindFirst(Pack(i).KB, Pack(i).Name, "nocheck", "nocheck", Pack, i, datalines, Last, dummy)
            If dummy > 1 Then
                For dummy = First To (Last - 1)
                    For First = dummy + 1 To Last
                        Select Case CompVersion(Pack(First).Version, Pack(dummy).Version)
                            Case 1 'erste nueher
                                Pack2(0) = Pack(First)
                                Pack(First) = Pack(dummy)
                                Pack(dummy) = Pack2(0)
                            Case 0 'Versions are equal
                                If Pack(First).ReleaseType > Pack(dummy).ReleaseType Then
                                    Pack2(0) = Pack(First)
                                    Pack(First) = Pack(dummy)
                                    Pack(dummy) = Pack2(0)
                                End If
                            Case Else
                        End Select
                    Next First
                Next dummy
                i = Last
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns the first index from StartIndex to EndIndex that matches KB and every filter not set
    ''' to "nocheck", or 0 if none matches. LastFound and NumFound report the last match and the
    ''' count.
    ''' </summary>
    Public Function FindFirst(KBsearch As Long, NameSearch As String, VersionSearch As String, ReleaseTypeSearch As String, ByRef Pack() As Package, StartIndex As Long, EndIndex As Long, ByRef LastFound As Long, ByRef NumFound As Long) As Long
        Dim i As Long
        FindFirst = 0

        LastFound = 0
        NumFound = 0
        For i = StartIndex To EndIndex
            If (Pack(i).KB = KBsearch And (Pack(i).ReleaseType = ReleaseTypeSearch Or ReleaseTypeSearch = "nocheck") And (Pack(i).VersionText = VersionSearch Or VersionSearch = "nocheck")) Then
                If (NameSearch = "nocheck") Then
                    If FindFirst = 0 Then FindFirst = i
                    LastFound = i
                    NumFound += 1
                ElseIf Pack(i).Name = NameSearch Then
                    If FindFirst = 0 Then FindFirst = i
                    LastFound = i
                    NumFound += 1
                End If
            End If
            ' Checked after the match test, so the scan stops at the first larger KB. This is
            ' correct only when the range is sorted by ascending KB.
            If Pack(i).KB > KBsearch Then Exit For
        Next i
    End Function

End Module

''' <summary>
''' Writes package listings as "dism /get-packages /format:table /English" does, for test inputs.
''' </summary>
Public Module Listing
    ''' <summary>
    ''' Column widths for identity, state, release type and install time; each cell is padded to its
    ''' width so the " | " separators line up.
    ''' </summary>
    Private ReadOnly Widths() As Integer = {113, 10, 15, 18}

    Private Function Row(cells() As String) As String
        Dim parts(3) As String
        For i As Integer = 0 To 3
            ' Each row needs at least four cells; PadRight never cuts, so a longer cell pushes the
            ' later columns right.
            parts(i) = cells(i).PadRight(Widths(i))
        Next
        Return String.Join(" | ", parts)
    End Function

    ''' <summary>The whole listing, CR LF line ends, with the given package rows.</summary>
    Public Function Table(ParamArray rows()() As String) As String
        ' The dashed rule uses the same widths, so it matches the header and rows.
        Dim separator As String = String.Join(" | ", Array.ConvertAll(Widths, Function(w) New String("-"c, w)))
        Dim lines As New List(Of String) From {"", "Deployment Image Servicing and Management tool", "Version: 6.1.7600.16385", "",
            "Image Version: 6.1.7601.17514", "", "Packages listing:", "", "", separator,
            Row({"Package Identity", "State", "Release Type", "Install Time"}).TrimEnd(), separator}
        ' Data rows keep their trailing padding; only the header row is trimmed.
        For Each r As String() In rows
            lines.Add(Row(r))
        Next
        lines.AddRange({"", "The operation completed successfully.", ""})
        ' The empty first and last lines make the text start and end with CR LF.
        Return String.Join(vbCrLf, lines)
    End Function

    Public Function Kb(number As String, arch As String, version As String, Optional type As String = "Update", Optional state As String = "Installed") As String()
        Return {"Package_for_KB" & number & "~31bf3856ad364e35~" & arch & "~~" & version, state, type, "3/9/2011 4:20 AM"}
    End Function

    Public Function Win(name As String, arch As String, version As String, type As String, Optional language As String = "", Optional state As String = "Installed") As String()
        Return {"Microsoft-Windows-" & name & "~31bf3856ad364e35~" & arch & "~" & language & "~" & version, state, type, "11/21/2010 3:28 AM"}
    End Function

    ''' <summary>The language pack row that makes a Windows 7 listing of the given platform.</summary>
    Public Function Win7(arch As String) As String()
        Return Win("Client-LanguagePack-Package", arch, "6.1.7601.17514", "Language Pack", "en-US")
    End Function

    Public Sub Save(path As String, text As String)
        ' ASCII writes no byte order mark.
        IO.File.WriteAllText(path, text, System.Text.Encoding.ASCII)
    End Sub
End Module

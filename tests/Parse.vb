''' <summary>Runs the program's listing parser (Get_Data_From_File) on a file, as Main does for the input.</summary>
Public Module Parse
    Public Function ListingFile(path As String, ByRef packs() As Package, ByRef edition As Integer) As String
        Dim lines As Long, language As String = "", columns(4) As String, english As Boolean, errorText As String = ""
        ReDim packs(200)
        edition = 0
        MainProgram.Get_Data_From_File(path, lines, packs, edition, language, columns, english, "InputFile     ", errorText, Nothing)
        ReDim Preserve packs(CInt(lines))
        Return errorText
    End Function

    ''' <summary>Writes the text to a file (ASCII unless told) and parses it.</summary>
    Public Function ListingText(text As String, ByRef packs() As Package, Optional encoding As System.Text.Encoding = Nothing) As String
        Dim path As String = IO.Path.GetTempFileName()
        Try
            IO.File.WriteAllText(path, text, If(encoding, System.Text.Encoding.ASCII))
            Return ListingFile(path, packs, 0)
        Finally
            IO.File.Delete(path)
        End Try
    End Function
End Module

''' <summary>Runs the program's listing parser (Get_Data_From_File) on a file, as Main does for the input.</summary>
Public Module Parse
    ''' <summary>Writes the text to a file (ASCII unless told) and parses it; returns the error text.</summary>
    Public Function ListingText(text As String, ByRef packs() As Package, Optional encoding As System.Text.Encoding = Nothing) As String
        Dim path As String = IO.Path.GetTempFileName()
        Dim lines As Long, edition As Integer, language As String = "", columns(4) As String, english As Boolean, errorText As String = ""
        ReDim packs(200)
        Try
            IO.File.WriteAllText(path, text, If(encoding, System.Text.Encoding.ASCII))
            MainProgram.Get_Data_From_File(path, lines, packs, edition, language, columns, english, "InputFile     ", errorText, Nothing)
        Finally
            IO.File.Delete(path)
        End Try
        ReDim Preserve packs(CInt(lines))
        Return errorText
    End Function
End Module

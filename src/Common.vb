''' <summary>
''' Structure fields declared with Dim are Public, so callers can read and assign each field
''' directly.
''' </summary>
Public Structure Version
    Dim Major As Integer
    Dim Minor As Integer
    Dim Build As Integer
    Dim Revision As Integer
End Structure

Public Structure Update_links
    Dim Nr As Long
    Dim x86 As String
    Dim x64 As String
    Dim cab As Boolean
End Structure


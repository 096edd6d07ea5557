''' <summary>
''' Calls kernel32's GetVersionEx. OSVersionInfoEX keeps VB's default ANSI layout, with CSDVersion
''' as 128 single-byte characters, so the ANSI entry point is the one that fills it.
''' </summary>
Public Class LibWrap
    <Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetVersionExA", CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True)>
    Public Shared Function GetVersionEx(ByRef osvi As OSVersionInfoEX) As Boolean
    End Function
End Class

Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Fields are marshalled in declared order, with CSDVersion as an inline buffer of 128 characters,
''' so the field order, types and that size must match the native layout.
''' </summary>
Public Structure OSVersionInfoEX
    Public OSVersionInfoSize As Integer
    Public MajorVersion As Integer
    Public MinorVersion As Integer
    Public BuildNumber As Integer
    Public PlatformId As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> _
    Public CSDVersion As String
    Public ServicePackMajor As Short
    Public ServicePackMinor As Short
    Public SuiteMask As Short
    Public ProductType As Byte
    Public Reserved As Byte
End Structure
Public Structure Applies
    Dim foundation As Integer ' (Key in Counter List)
    Dim Number_of_Applies As Integer ' Number of Chidren Apply
    Dim KBNumbers() As Long
End Structure
Public Structure KB_and_Name
    Dim kb As Long
    Dim name As String
End Structure
'Counter for installed Packs
Public Structure Package
    Dim Identity As String
    Dim State As String
    Dim ReleaseType As String
    Dim InstallTime As String
    Dim Name As String
    Dim KB As Long
    Dim HexCode As Long
    Dim Plattform As String
    Dim Language As String
    Dim VersionText As String
    Dim Version As Version
    Dim filename As String
    Dim StatusOfPack As String
    Dim StatusInfoOfPack As String ' A Help Var Conatin "Already check" or "Not Neeeded" or "Not Supported" (Import VARs for User GUI
    Dim LDR_Pack As Boolean
    Dim Is_Superseded As Boolean ' Security_Hotfix_Up Superseded
    Dim SupersedingUpdates As String
    Dim MissingSupersedingUpdates As String
    Dim Is_added_from_Ref As Boolean ' bin ein Ref_Pack
    Dim Is_IE8_update As Boolean ' Markierung für IE8-Updates        
    Dim Is_IE9_update As Boolean ' Markierung für IE9-Updates        
    Dim Is_RSAT_update As Boolean ' Markierung für RSAT-Updates        
    Dim Is_ADLDS_update As Boolean ' Markierung für ADLDS-Updates        
    Dim Is_VPC_update As Boolean ' Markierung für Virtueller PC-Updates        
    Dim Is_WIF_update As Boolean ' Markierung für WIF-Updates        
    Dim Is_WUA_update As Boolean ' Markierung für WUA-Updates        
    Dim Is_Other_Addition_update As Boolean
    Dim Is_Other_Addition_name As String
    Dim Is_Embedded_update As Boolean
    Dim Is_Cluster_update As Boolean
    Dim Is_RemoteFx_update As Boolean
    Dim Is_HyperV_update As Boolean
    Dim Is_ADFS_update As Boolean
    Dim Is_MediaServer_update As Boolean
    Dim Is_BPA_update As Boolean ' BPA - KB950050 / KB959591
    Dim Is_BPA_Name As String
    Dim Is_Driver_update As Boolean ' Driver Update
    Dim Is_wmp_Network_sharing_update As Boolean ' Windows Media Player Network Sharing Service
    Dim Is_IIS_update As Boolean ' Internet Informations ServicesKB942062
    Dim Is_NFS_update As Boolean  '  Services for Network File System
    Dim Is_MSMQ_update As Boolean ' KB969947
    Dim Is_SNMP_update As Boolean
    Dim Is_SUA_update As Boolean   ' Subsystem for UNIX-based Applications
    Dim Is_GroupP_update As Boolean ' KB958644
    Dim Is_VMdriver_update As Boolean ' Integration Components
    Dim is_GDR_LDR_to_KEEP As Boolean
    'Für BRITENIX-Server
    Dim BRITENIX_TYP As String
    Dim Down_load_path As String
End Structure
Public Structure BRITENIX_TYPE
    Dim Text As String
    Dim Anz As Long
End Structure
'Counter for Data of Super
Public Structure Super
    Dim Nr As Long
    Dim Newest As String
End Structure
Partial Module MainProgram

    ''' <summary>
    ''' Unpacks a gzip byte array into its text lines. tempText starts with 2001 lines and grows for
    ''' a longer list.
    ''' </summary>
    Public Function Decompress_Ref(ByRef Reference_file() As Byte) As String()
        Dim tempText(2000) As String
        Dim gzPakI As IO.Compression.GZipStream
        Dim msNew As MemoryStream
        Dim PakSR As StreamReader
        Dim zeile As Integer

        msNew = New MemoryStream(Reference_file)
        gzPakI = New IO.Compression.GZipStream(msNew, _
        IO.Compression.CompressionMode.Decompress)
        PakSR = New StreamReader(gzPakI)

        'auslesen und zwischenspeichern

        zeile = -1
        Do Until PakSR.EndOfStream
            zeile += 1
            If zeile > UBound(tempText) Then ReDim Preserve tempText(2 * zeile)
            tempText(zeile) = PakSR.ReadLine
        Loop

        ' Closing the reader also closes the gzip and memory streams.
        PakSR.Close()
        ' Trims the array to the lines read: 3 lines leave zeile at 2 and an array of 3, and an
        ' empty stream leaves zeile at -1 and a zero-length array.
        ReDim Preserve tempText(zeile)
        Decompress_Ref = tempText
    End Function
    ''' <summary>
    ''' File.Create replaces any file already at that path.
    ''' </summary>
    Public Sub Compress_Ref(ByRef Reference_file As String)
        Dim InText() As String
        Dim gzPakO As IO.Compression.GZipStream
        Dim PakSW As StreamWriter
        Dim outputStream As FileStream = System.IO.File.Create("c:\test.zip")
        Dim i As Integer

        gzPakO = New IO.Compression.GZipStream(outputStream, _
            IO.Compression.CompressionMode.Compress)

        ' Split drops each CR and the pieces are written back to back, so "a" CR LF "b" is stored
        ' as "a" LF "b".
        InText = Reference_file.Split(vbCr)
        PakSW = New StreamWriter(gzPakO)
        For i = 0 To InText.Length - 1
            PakSW.Write(InText(i))
        Next i
        ' Close flushes the writer and ends the gzip stream, which writes the gzip trailer and
        ' closes the file. Without it the archive is incomplete.
        PakSW.Close()
    End Sub
End Module

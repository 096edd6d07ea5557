Option Compare Binary
Option Explicit On

Partial Module MainProgram
    ''' <summary>
    ''' Main runs the whole tool as one linear pass. It reads the command line and detects the
    ''' running OS, then obtains a dism package list and loads the matching embedded reference. It
    ''' classifies each input package and appends the reference packages the input lacks. The user
    ''' can drop categories in two overview dialogs. Finally it writes the report and the optional
    ''' remover, copier and updater scripts. Control moves between stages with GoTo, and every path
    ''' ends in End, either at the shared labels near the bottom or through the Finally block.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        ' One DisplayError form serves the error messages, the closing info message and the
        ' fatal-error handler in Catch. The info path switches its caption before reusing it.
        Dim ErrFrm As New DisplayError
        ' Fehler collects the message shown at Fehler_Anzeigen. Get_Data_From_File also writes
        ' into it, so a non-empty value after either loader call means the run must stop.
        Dim Fehler As String
        ' x is the number of live entries in Pack and y the number in Ref, both read from index 1.
        ' x grows when reference packages are appended and shrinks when categories or rows are
        ' dropped.
        Dim x As Integer, y As Integer
        ' Counts the special entries appended to Ref. Like every numeric VB local, it starts at 0
        ' without an explicit assignment.
        Dim Anz_Foundation_ref_Addition As Integer
        Dim Dateiname As String
        ' Aus and Aus2 receive the last index and the hit count from each FindFirst call and are
        ' overwritten by every call. NumFoundInInput is the hit count of the second search, which
        ' runs on the input list.
        Dim Aus As Long, Aus2 As Long, NumFoundInInput As Long

        Dim Parts() As String
        Dim Dir_of_Prog As String
        ' The report and all scripts are written through this encoding, so a character outside
        ' ASCII in a package name or note is replaced rather than written as is.
        Dim ascii As System.Text.ASCIIEncoding
        ' Stays empty when Excel.Application has no CLSID in the registry, which leaves opening
        ' the report in Excel switched off.
        Dim ExcelCLSID As String
        Dim Copierneu As Boolean
        Dim DirInfo As System.IO.DirectoryInfo
        ' DoNotIgnoreAny mirrors the 'do not ignore any' box. WithLP_en_cab and Test_ref receive
        ' the language-pack flag from the loader, for the input and the reference file
        ' respectively.
        Dim DoNotIgnoreAny As Boolean, WithLP_en_cab As Boolean, Test_ref As Boolean
        ' excelinstpath holds the Excel command line read from the registry. InputName holds the
        ' list name before the extension handling.
        Dim excelinstpath As String, InputName As String
        Dim ExcelOK As Boolean
        ' Report path: the input name with '_OUT.TXT' in place of its extension.
        Dim Out_File As String
        Dim w As System.IO.StreamWriter
        Dim BRITENIX_ref As String
        ' Edition code found in the reference file; it must match the input's code.
        Dim StartInRef As Integer
        Dim Debug_weit As Boolean
        ' Position worked out for getop2, reused later to move it to the top of the screen.
        Dim TimerStart As Point
        Dim ProgStart As ProgramStart
        ' XX is reused, first for the position of the last dot in the input name and then for the
        ' MsgBox answers in the retry loops.
        Dim XX As Long, FileSize As Long, q As Long, Ana As Long, b As Long, FirstUpdate As Long
        Dim u As Long, js As Long, j As Long, a1 As Long, ab As Long, x2 As Long, z2 As Long
        Dim Speziq As Long, Spalte As Long, KBAbs As Long, SupNr As Long
        ' ghacklink0 and WGETPATH are the two download bases for the copier script. FoundationInp
        ' and FoundationRef receive the edition text the loader found in each file.
        Dim ghacklink0 As String, FoundationInp As String, FoundationRef As String
        ' Column headings from the input and the reference, in slots 1 to 4.
        Dim Anz_Column() As String, Anz_ColumnRef() As String
        ' Widest cell per report column, used to pad the Notepad form of the report.
        Dim Spaltenmax() As Integer
        Dim Ord As Integer
        ' NumMissing counts reference packages appended to Pack that are still listed. Every
        ' removal of an appended entry lowers it again.
        Dim NumMissing As Long, NumRemove As Long
        Dim notepadpath As String
        ' Number of input packages whose status starts with BAD. While it is non-zero, the removal
        ' and add lists work in BAD mode and no LDR updater is made.
        Dim NumBad As Long
        Dim ii As Integer
        Dim AnzArgs As Integer
        Dim OSVersion As OSVersionInfoEX
        Dim NumWritten As Long
        ' Report cells for rows 0 to x and columns 1 to 14. They are built completely before any
        ' row is written, so that column widths can be measured first.
        Dim Ausgabe(,) As String
        ' Pack holds the input packages plus the appended reference packages. Ref holds the
        ' reference list plus the special additions.
        Dim Pack() As Package, Ref() As Package
        ' Quote is placed around text cells in the Excel form and is empty in the Notepad form.
        Dim Quote As String
        Dim Removerneu As Boolean
        Dim Dir_Repo As String
        Dim ShowOptions As Boolean
        Dim WGETPATH As String
        ' Index lists into Pack for the remover and copier scripts, filled from index 1.
        Dim RemIND() As Integer, AddIND() As Integer
        ' Location of the IE8 text, shifted upward before the counters are shown.
        Dim TextPos As Point
        Dim Updaterneu As Boolean
        Dim DirUp As String
        Dim NumAdd As Long, NumRemoveAll As Long
        ' Result of the admin-rights check. Where it is set below, -1 means not checked and the
        ' openfiles result gives 0 or 1.
        Dim Admin_rights As Integer
        Dim OS_is_Server As Boolean, SP1 As Boolean
        ' Writable copy of the command-line arguments.
        Dim comArgs() As String
        Dim h As Get_FileName
        ' CompVersion result for a later installed copy of the same KB, or -1 when no such copy
        ' reaches the reference version.
        Dim NewerVers As Integer
        ' Release type passed to FindFirst in the missing-package scan, or 'nocheck'.
        Dim ReleaseTypeSearch As String
        ' Set while a missing package is handled, to record whether its alternative or
        ' prerequisite update is installed or pending.
        Dim Installed2484031 As Boolean, Installed2416007 As Boolean, Installed2619234 As Boolean
        ' Category name written into the note of every forced removal, e.g. 'IIS packages are
        ' ignored.'
        Dim Achtung As String
        ' Result of test_if_all_newest_updates_are_installed for the current superseded package,
        ' read as 1, 0 or -1 by the status texts.
        Dim NewestInstalled As Integer
        Dim ITEMX As ListViewItem
        ' Loop counters for the dism batches and the copier blocks.
        Dim r As Integer, k As Integer

        ' Everything runs inside one Try whose Finally calls End, so the process terminates once
        ' control leaves this block by any route.
        Try
            FoundationInp = ""
            ' Slots 1 to 4 receive the input's column headings. The notes and the report header
            ' quote them, e.g. Anz_Column(2) as the name of the state column.
            ReDim Anz_Column(4)
            ' Room for 10000 packages from index 1. Appended reference packages go into the same
            ' array, so input plus missing packages must fit within that bound.
            ReDim Pack(10000)
            ReDim Ref(10000)
            ' 0 means no edition recognised. This is tested after the reference file has been
            ' read.
            StartInRef = 0
            FoundationRef = ""
            ReDim Anz_ColumnRef(4)
            excelinstpath = ""
            notepadpath = ""
            ExcelCLSID = ""
            ' SP1 and OS_is_Server describe the running machine, not the analysed list. They only
            ' affect the start dialogs and the offer to run dism.
            SP1 = False
            OS_is_Server = False
            WithLP_en_cab = False
            Test_ref = False

            ' Version0 is the zero version placed into Pack0 below.
            Version0.Major = 0
            Version0.Minor = 0
            Version0.Revision = 0
            Version0.Build = 0
            ' Pack0 is set field by field, so none of its strings is Nothing and every flag starts
            ' False.
            Pack0.Identity = ""
            Pack0.InstallTime = ""
            Pack0.KB = 0
            Pack0.HexCode = 0
            Pack0.Language = ""
            Pack0.Name = ""
            Pack0.Plattform = ""
            Pack0.ReleaseType = ""
            Pack0.State = ""
            Pack0.Version = Version0
            Pack0.VersionText = ""
            Pack0.filename = ""
            Pack0.StatusOfPack = ""
            Pack0.StatusInfoOfPack = ""
            Pack0.LDR_Pack = False
            Pack0.Is_Superseded = False
            Pack0.SupersedingUpdates = ""
            Pack0.MissingSupersedingUpdates = ""
            Pack0.Is_added_from_Ref = False
            Pack0.Is_IE8_update = False
            Pack0.Is_IE9_update = False
            Pack0.Is_RSAT_update = False
            Pack0.Is_ADLDS_update = False
            Pack0.Is_VPC_update = False
            Pack0.Is_WIF_update = False
            Pack0.Is_WUA_update = False
            Pack0.Is_Embedded_update = False
            Pack0.Is_Other_Addition_update = False
            Pack0.Is_Other_Addition_name = ""
            Pack0.Is_Cluster_update = False
            Pack0.Is_MediaServer_update = False
            Pack0.Is_RemoteFx_update = False
            Pack0.Is_HyperV_update = False
            Pack0.Is_ADFS_update = False
            Pack0.Is_BPA_update = False
            Pack0.Is_BPA_Name = ""
            Pack0.Is_Driver_update = False
            Pack0.Is_wmp_Network_sharing_update = False
            Pack0.Is_IIS_update = False
            Pack0.Is_NFS_update = False
            Pack0.Is_MSMQ_update = False
            Pack0.Is_SNMP_update = False
            Pack0.Is_SUA_update = False
            Pack0.Is_GroupP_update = False
            Pack0.Is_VMdriver_update = False
            Pack0.is_GDR_LDR_to_KEEP = False
            Pack0.BRITENIX_TYP = ""
            Pack0.Down_load_path = ""

            ' WinType is indexed by the same edition numbers the Select Case below uses.
            WinType(W2008R2) = "W2008R2"
            WinType(W2008R2CORE) = "W2008R2Core"
            WinType(W7x64) = "Win7x64"
            WinType(W7x86) = "Win7x86"
            WinType(WMS2011) = "WMS2011"
            WinType(W7Ex64) = "Win7_E_x64"
            WinType(W7Ex86) = "Win7_E_x86"
            WinType(W7Ex64I) = "Win7_E_x64I"
            WinType(W7Ex86I) = "Win7_E_x86I"
            WinType(SBS2011) = "SBS 2011"
            WinType(WSS2008) = "WSS 2008R2"
            WinType(WHS2011) = "WHS 2011"

            ' Set to True only by the /fred option.
            Debug_weit = False

            ' These fill the KB lists that the marking loops below read, so they must run first.
            ' Get_Embedded_Updates and Get_NFS_Updates are called later, just before their own loops.
            Get_Old_Updates_That_Apply()
            Get_Beta_Updates()
            Get_Updates_included_in_SP1()
            Get_Updates_for_RTM()
            Get_IE8_Updates()
            Get_IE9_Updates()
            Get_RSAT_Updates()
            Get_ADLDS_Updates()
            Get_VPC_Updates()
            Get_WIF_Updates()
            Get_WUA_Updates()
            Get_Other_Addition_Updates()
            Get_Cluster_Updates()
            Get_MediaServer_Updates()
            Get_remoteFx_Updates()
            Get_wmp_Network_sharing_Updates()
            Get_HyperV_Updates()
            Get_ADFS_Updates()
            Get_BPA_Updates()
            Get_Driver_Updates()
            Get_IIS_Updates()
            Get_MSMQ_Updates()
            Get_SNMP_Updates()
            Get_SUA_Updates()
            Get_GroupP_Updates()
            Get_VMdriver_Updates()

            ' An empty Dir_Repo or DirUp means the option was not given. The output dialog then
            ' shows an empty source folder or the default target folder C:\WU.
            Dir_Repo = ""
            DirUp = ""
            ' Stays empty unless a leftover argument is found. An empty name leads to the
            ' file-name dialog further down.
            InputName = ""
            ' CommandLineArgs does not include the program path, so AnzArgs counts only the user's
            ' arguments, e.g. 2 for '/fred packages.txt'.
            AnzArgs = My.Application.CommandLineArgs.Count
            ' Recognised options are blanked in comArgs. The first argument left non-empty becomes
            ' the input file name.
            If AnzArgs > 0 Then
                ' A writable copy lets recognised options be blanked in place.
                ReDim comArgs(100)
                For u = 0 To AnzArgs - 1
                    comArgs(u) = My.Application.CommandLineArgs(u)
                Next

                ' Each argument is tested against every option in turn. Once one option blanks it,
                ' the later tests in the same pass see an empty string and cannot match.
                For u = 0 To AnzArgs - 1

                    ' The prefix is matched without regard to case, but the value keeps its case.
                    ' Mid counts from 1, so the value starts at character 11, e.g.
                    ' "/repo-dir:D:\Repo\" gives "D:\Repo\" and then "D:\Repo".
                    If Mid(comArgs(u).ToUpper(), 1, 10) = "/REPO-DIR:" Then
                        Dir_Repo = Mid(comArgs(u), 11)
                        If Dir_Repo = "" Then
                            ' The message only informs. Whichever button is pressed, the value is
                            ' kept, even for a folder that does not exist.
                            MsgBox("/Repo-dir: command line option used but no data found", MsgBoxStyle.OkCancel)
                        ElseIf Not My.Computer.FileSystem.DirectoryExists(Dir_Repo) Then
                            MsgBox("Repo-dir folder:" & vbCrLf & vbCrLf & Dir_Repo & vbCrLf & vbCrLf & "does not exist!", MsgBoxStyle.OkCancel)
                        ElseIf Right(Dir_Repo, 1) = "\" Then
                            ' The trailing backslash is trimmed only in this last branch, so the
                            ' trimming happens only for a folder that exists.
                            Dir_Repo = Mid(Dir_Repo, 1, Dir_Repo.Length - 1)
                        End If
                        ' Blanking marks the argument as used, so the file-name search below
                        ' cannot pick it.
                        comArgs(u) = ""
                    End If

                    ' /up-dir: works like /repo-dir:, with the value starting at character 9.
                    ' '/UP-DIR:C:\WU\' yields 'C:\WU', which becomes the default target folder of
                    ' the copier.
                    If Mid(comArgs(u).ToUpper(), 1, 8) = "/UP-DIR:" Then
                        DirUp = Mid(comArgs(u), 9)
                        If DirUp = "" Then
                            MsgBox("/Up-dir= command line option used but no data found", MsgBoxStyle.OkCancel)
                        ElseIf Not My.Computer.FileSystem.DirectoryExists(DirUp) Then
                            MsgBox("Update folder:" & vbCrLf & vbCrLf & DirUp & vbCrLf & vbCrLf & "does not exist!", MsgBoxStyle.OkCancel)
                        ElseIf Right(DirUp, 1) = "\" Then
                            DirUp = Mid(DirUp, 1, DirUp.Length - 1)
                        End If
                        comArgs(u) = ""
                    End If

                    ' Eight characters of the upper-cased argument equal "/FRED" only when the
                    ' argument is exactly "/fred", in any case.
                    If Mid(comArgs(u).ToUpper(), 1, 8) = "/FRED" Then
                        Debug_weit = True
                        comArgs(u) = ""
                    End If
                    ' This option is matched with case and stops the option scan. Options after it
                    ' are not recognised, though one of them can still become the file name.
                    If comArgs(u) = "/use2592546" Then
                        comArgs(u) = ""
                        Exit For
                    End If

                Next
                ' The first non-empty entry in argument order is taken as the input file; any
                ' further leftovers are ignored.
                For u = 0 To AnzArgs - 1
                    If comArgs(u) <> "" Then
                        InputName = comArgs(u)
                        Exit For
                    End If
                Next
            End If

            'Get OSVersion
            OSVersion = New OSVersionInfoEX
            ' GetVersionEx requires the size field to hold the structure size before the call.
            ' Otherwise the call fails and every field stays zero.
            OSVersion.OSVersionInfoSize = Runtime.InteropServices.Marshal.SizeOf(OSVersion)
            ' If the call fails, MajorVersion stays 0. The tests below then leave SP1 and
            ' OS_is_Server False, and the admin-rights check is skipped.
            LibWrap.GetVersionEx(OSVersion)

            ' This tests for version 6.1 with service pack 1. Product types 2 and 3 are the domain
            ' controller and server values of OSVERSIONINFOEX, so OS_is_Server is set on server
            ' editions.
            If OSVersion.MajorVersion = 6 And OSVersion.MinorVersion = 1 And OSVersion.ServicePackMajor = 1 Then
                ' SP1 is True only for version 6.1 with service pack 1. A later service pack
                ' number or another version leaves it False.
                SP1 = True
                If OSVersion.ProductType = 2 Or OSVersion.ProductType = 3 Then OS_is_Server = True
            End If

            'Excel
            ExcelCLSID = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Classes\Excel.Application\CLSID", Nothing, Nothing))
            ' Passing Nothing as the value name reads the key's default value. A missing key or
            ' value gives Nothing, which VB string comparison treats as equal to an empty string,
            ' so this one test covers both cases.
            If ExcelCLSID <> "" Then
                ' LocalServer32 under the CLSID holds the Excel command line. The Wow6432Node view
                ' is tried next, for a 32-bit Excel on 64-bit Windows.
                excelinstpath = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Classes\CLSID\" & ExcelCLSID & "\LocalServer32", Nothing, Nothing))
                If excelinstpath = "" Then
                    excelinstpath = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Wow6432Node\Classes\CLSID\" & ExcelCLSID & "\LocalServer32", Nothing, Nothing))
                End If
                ' When no CLSID is registered this assignment does not run.
                Open_in_Excel_possible = excelinstpath <> ""
            End If

            'Notepad-Pfad
            notepadpath = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Classes\Applications\notepad.exe\shell\open\command", Nothing, Nothing))
            ' The open command registered for notepad.exe is read from its default value, and only
            ' the part before ' %1' is kept.
            If notepadpath <> "" Then
                ' The registered open command ends with the " %1" placeholder. It is cut off so
                ' the rest can be tested as a file path.
                If Right(notepadpath, 3) = " %1" Then
                    notepadpath = Left(notepadpath, notepadpath.Length - 3)
                End If
                ' FileExists needs a plain path. A command that still carries quotes or further
                ' arguments makes this False and leaves opening in Notepad off.
                Open_in_Notepad_possible = My.Computer.FileSystem.FileExists(notepadpath)
            End If

            ' -1 means the rights were not checked. The dialogs below read 0 from openfiles /local
            ' as rights found and 1 as rights missing.
            Admin_rights = -1
            ' windir gives the Windows folder, so openfiles.exe is looked for in its system32
            ' folder.
            Dim openfiles_exe As String = System.Environment.GetEnvironmentVariable("windir") & "\system32\openfiles.exe"
            If My.Computer.FileSystem.FileExists(openfiles_exe) AndAlso
                       (OSVersion.MajorVersion = 6 And OSVersion.MinorVersion = 1) Then
                ' Admin_rights takes the value ShellWithErrorLevelCode returns for 'openfiles
                ' /local'. It stays -1 on other versions or when the tool is missing.
                Admin_rights = ShellWithErrorLevelCode(openfiles_exe, "/local")
            End If

            ' Reference files are read from the program folder. Relative names such as
            ' GetPackages.cmd and the generated scripts resolve against the current folder.
            Dir_of_Prog = My.Application.Info.DirectoryPath & "\"
            ' '.' resolves to the current working folder, which can differ from the program
            ' folder. The dism output path offered below is built from its FullName.
            DirInfo = New System.IO.DirectoryInfo(".")

            ProgStart = New ProgramStart

            ' The test-run label appears only when SP1 was detected, e.g. as 'Win7, SP1 installed'
            ' on a client.
            ProgStart.Testlauf.Visible = False
            If SP1 Then
                ProgStart.Testlauf.Visible = True
                If OS_is_Server Then
                    ProgStart.Testlauf.Text = "W2008R2"
                Else
                    ProgStart.Testlauf.Text = "Win7"
                End If
                ProgStart.Testlauf.Text &= ", SP1 installed"
            End If
            ProgStart.Filiale.Text = "BRITENIX"
            ProgStart.Label1.Text = "This program is still a BETA-test version, so allow for some errors! " & vbCrLf &
                vbCrLf & "If you want this program to create it's input file 'packages.txt'," & vbCrLf & "you must run it as administrator!" & vbCrLf &
                vbCrLf &
                vbCrLf & "To create the file yourself use one of the following commands"
            ProgStart.TextBox1.Text = "dism /online /get-packages /format:table /English >Packages.txt"
            ProgStart.TextBox2.Text = "dism /imagepath:D:\Offline /get-packages /format:table /English >Packages.txt"
            ' The start dialog is modal. Its answer is read afterwards from the shared JaClicked
            ' flag, not from the dialog result.
            ProgStart.ShowDialog()

            ' Any answer other than yes ends the run through Programmende.
            If Not JaClicked Then
                GoTo Programmende
            End If

            ' A file name from the command line skips both file dialogs and goes straight to the
            ' extension handling at Geht_weiter.
            If InputName = "" Then
                h = New Get_FileName

                h.Testlauf.Text = ProgStart.Testlauf.Text
                h.Testlauf.Visible = ProgStart.Testlauf.Visible

                ' An Admin_rights value of 1 sets no text here. The warning label keeps the form's
                ' own text and is shown only in the manual branch below.
                Select Case Admin_rights
                    Case 0
                        h.No_admin_rights_warning.Text = "Admin rights found!"
                    Case -1
                        h.No_admin_rights_warning.Text = "BRITENIX could not check for admin rights!"
                End Select
                ' Automatic creation is offered when SP1 is present and admin rights are not known
                ' to be missing. dism then writes packages.txt in the current folder.
                If SP1 And Not Admin_rights = 1 Then
                    h.No_admin_rights_warning.Visible = True
                    h.Label1.Text = vbCrLf & vbCrLf & "No packages.txt file specified on command line!"
                    h.Label2.Text = "SP1 found on your system! Create the Packages-file automatically?"
                    ' The generated list goes to packages.txt in the current folder. The field is
                    ' read-only and the Browse button hidden, so this path cannot be changed in
                    ' this branch.
                    InputName = DirInfo.FullName & "\packages.txt"
                    h.FileName.Text = InputName
                    h.FileName.ReadOnly = True
                    h.Browse_Button.Visible = False
                    h.Browse_Button.TabStop = False
                    h.OK_Button.Text = "Yes"
                    h.OK_Button.Image = My.Resources.Icon_74_1
                    h.CANCEL_Button.Text = "No"
                    InputName = h.FileName.Text
                    ' The answer is read from JaClicked. When it is not set, control falls through
                    ' to the manual dialog below, with InputName still holding the generated path
                    ' until that dialog replaces it.
                    h.ShowDialog()

                    If JaClicked Then
                        ' The file name is quoted in the script so paths with spaces work. The
                        ' third Shell argument makes the program wait for the script, so
                        ' packages.txt is complete before it is read.
                        FileOpen(5, "GetPackages.cmd", OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
                        ' The script runs the same dism command that the start dialog suggests,
                        ' but with the chosen output path.
                        PrintLine(5, "@echo off")
                        PrintLine(5, "echo Calling Dism to get file : " & InputName)
                        PrintLine(5, "echo please wait")
                        PrintLine(5, "dism /online /get-packages /format:table /English  >""" & InputName & """")
                        FileClose(5)

10:                     Shell("GetPackages.cmd", AppWinStyle.NormalNoFocus, True)

                        ' Jumps past the manual file dialog, since InputName already holds the
                        ' path of the generated file.
                        GoTo Geht_weiter
                    End If
                End If

                ' Reached when automatic creation was not offered or was declined. The same form
                ' is switched from its automatic layout back to the manual one.
                h.Label1.Text = "No packages.txt file specified on command line!" &
                    vbCrLf &
                    vbCrLf & "To create the file yourself use one of the following commands:" &
                    vbCrLf & "1.) dism /online /get-packages /format:table /English >Packages.txt" &
                    vbCrLf & "2.) dism /imagepath:D:\Offline /get-packages /format:table /English >Packages.txt"
                If Admin_rights = 1 Then
                    h.No_admin_rights_warning.Visible = True
                End If
                h.Label2.Text = "Enter Filename:"
                ' The default name is relative, so it resolves against the current folder when the
                ' file is opened.
                h.FileName.Text = "Packages.txt"
                h.FileName.ReadOnly = False
                h.Browse_Button.Visible = True
                h.Browse_Button.TabStop = True
                h.OK_Button.Text = "Continue"
                h.OK_Button.Image = Nothing
                h.CANCEL_Button.Text = "Cancel"
                ' JaClicked can still be True from an earlier dialog, so it is cleared before this
                ' dialog sets it.
                JaClicked = False
                h.ShowDialog()

                If Not JaClicked Then
                    GoTo Programmende
                End If
                ' The name typed or browsed in the dialog replaces any earlier value of InputName.
                InputName = h.FileName.Text
            End If
' All paths join here with InputName set, whether it came from the command line, the dism run or
' the manual dialog.
Geht_weiter:

            ' InStrRev with start -1 searches from the end. With no dot, ".TXT" is appended. With
            ' a trailing dot, the dot is dropped first. Otherwise the name is used as given, e.g.
            ' "C:\kb\packages.txt" reads that file and writes "C:\kb\packages_OUT.TXT".
            XX = InStrRev(InputName, ".", -1)

            Select Case XX
                Case 0
                    ' For 'pkgs', XX is 0, so the list is read from 'pkgs.TXT' and the report goes
                    ' to 'pkgs_OUT.TXT'.
                    Dateiname = InputName & ".TXT"
                    Out_File = InputName & "_OUT.TXT"
                ' For 'pkgs.', XX equals the length 5, so the dot is dropped and the files become
                ' 'pkgs.TXT' and 'pkgs_OUT.TXT'.
                Case Len(InputName)
                    InputName = Left(InputName, XX - 1)
                    Dateiname = InputName & ".TXT"
                    Out_File = InputName & "_OUT.TXT"
                Case Else
                    Dateiname = InputName
                    ' Everything from the last dot on is replaced by '_OUT.TXT', so 'list.dat'
                    ' gives 'list_OUT.TXT'.
                    Out_File = Mid(InputName, 1, XX - 1) & "_OUT.TXT"
            End Select

            If Not My.Computer.FileSystem.FileExists(Dateiname) Then
                GoTo Datei_not_found
            End If

            ' Only a zero-byte file is rejected here. A file with content but no data lines is
            ' caught after parsing.
            FileSize = My.Computer.FileSystem.GetFileInfo(Dateiname).Length
            If FileSize = 0 Then
                GoTo Datei_empty
            End If

            w = Nothing
            ascii = New System.Text.ASCIIEncoding()
            Do
                Try
                    ' The report file is opened before the comparison starts. On error 57, Retry
                    ' tries again and Cancel ends the program at once. Any other error ends in
                    ' the error dialog below.
                    w = My.Computer.FileSystem.OpenTextFileWriter(Out_File, False, ascii)
                    ' Leaves the retry loop once the writer is open. Append is False, so an older
                    ' report is truncated. The writer stays open until the report rows are written
                    ' at the end.
                    Exit Do
                Catch ex As Exception
                    ' Inside a Catch, VB fills the Err object from the caught exception, so its
                    ' Number and Description describe this failure.
                    If Err.Number = 57 Then
                        XX = MsgBox(Err.Description & vbCrLf & vbCrLf, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Question)
                        If XX = MsgBoxResult.Retry Then
                            Continue Do
                        End If
                        End
                    End If
                    ' Any other error is rethrown to the outer Catch, which shows it as a fatal
                    ' error and ends the run.
                    Throw
                End Try
            Loop

            Fehler = ""

            ' x receives the number of data lines. FoundationTypeInp receives the edition number
            ' that selects the reference below.
            Call Get_Data_From_File(Dateiname, x, Pack, FoundationTypeInp, FoundationInp, Anz_Column, WithLP_en_cab, "InputFile     ", Fehler, Nothing)

            ' The loader composes its own message, so a non-empty Fehler is shown unchanged.
            If Fehler <> "" Then GoTo Fehler_Anzeigen
            If x = 0 Then
                Fehler = "Bad File Format" & vbCrLf & vbCrLf & "No Data Lines found in InputFile"
                GoTo Fehler_Anzeigen
            End If

            ' The edition codes are the WinType indices. Each one picks the matching embedded reference
            ' list and sets the platform flags that every later filter reads.
            Select Case FoundationTypeInp

                Case W2008R2
                    ' Only the file name is set here. The program folder is put in front after the
                    ' support lists are loaded.
                    BRITENIX_ref = "w2008r2-Ref.txt"
                    ' Each case sets only the flags that apply to its edition. Flags it does not
                    ' name keep their earlier values.
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    Foundation_is_Domain_Controller_Possible = True
                    ' CChar(vbCrLf) is only the CR character, so every line after the first keeps
                    ' a leading LF. The loop below strips it.
                    Parts = My.Resources.w2008r2_Ref.Split(CChar(vbCrLf))

                ' This edition also forces WIF_is_installed and ADFS_is_installed off. The WIF and
                ' ADFS filters and the Check_XX_State calls read these flags later.
                Case W2008R2CORE
                    BRITENIX_ref = "w2008r2Core-Ref.txt"
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    Foundation_is_Domain_Controller_Possible = True
                    WIF_is_installed = False
                    ADFS_is_installed = False
                    Parts = My.Resources.w2008r2Core_Ref.Split(CChar(vbCrLf))

                Case WMS2011
                    BRITENIX_ref = "wMS2011-Ref.txt"
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    Foundation_is_Domain_Controller_Possible = True
                    MediaServer_is_installed = False
                    Parts = My.Resources.WMS2011_Ref.Split(CChar(vbCrLf))

                ' SBS2011 and the two editions after it do not set
                ' Foundation_is_Domain_Controller_Possible. The Hyper-V and MediaServer marking
                ' below is skipped for them, while the VM driver marking can run.
                Case SBS2011
                    BRITENIX_ref = "SBS2011ess-Ref.txt"
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    MediaServer_is_installed = False
                    Parts = My.Resources.SBS2011ess_Ref.Split(CChar(vbCrLf))

                ' WSS2008 and WHS2011 also allow the WMP category and force MediaServer, ADFS and
                ' ADLDS off.
                Case WSS2008
                    BRITENIX_ref = "WSS2008ess-Ref.txt"
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    Foundation_is_WMP_Possible = True
                    MediaServer_is_installed = False
                    ADFS_is_installed = False
                    ADLDS_is_installed = False
                    Parts = My.Resources.WSS2008ess_Ref.Split(CChar(vbCrLf))

                Case WHS2011
                    BRITENIX_ref = "WHS2011-Ref.txt"
                    Foundation_is_Server = True
                    Foundation_is_x64 = True
                    Foundation_is_WMP_Possible = True
                    MediaServer_is_installed = False
                    ADFS_is_installed = False
                    ADLDS_is_installed = False
                    Parts = My.Resources.WHS2011_Ref.Split(CChar(vbCrLf))

                ' The client editions set Foundation_is_Client instead of Foundation_is_Server.
                ' The RSAT, VPC and client BPA branches below test that flag.
                Case W7x64
                    BRITENIX_ref = "w7-x64-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x64 = True
                    Foundation_is_WMP_Possible = True
                    Parts = My.Resources.w7_x64_Ref.Split(CChar(vbCrLf))

                Case W7x86
                    BRITENIX_ref = "w7-x86-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x86 = True
                    Foundation_is_WMP_Possible = True
                    Parts = My.Resources.w7_x86_Ref.Split(CChar(vbCrLf))

                ' The embedded editions also set Foundation_is_Embedded and force ADLDS off. The
                ' four embedded cases differ only in architecture and reference list.
                Case W7Ex64
                    BRITENIX_ref = "w7-E-x64-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x64 = True
                    Foundation_is_Embedded = True
                    Foundation_is_WMP_Possible = True
                    ADLDS_is_installed = False
                    Parts = My.Resources.w7_E_x64_Ref.Split(CChar(vbCrLf))

                Case W7Ex86
                    BRITENIX_ref = "w7-E-x86-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x86 = True
                    Foundation_is_Embedded = True
                    Foundation_is_WMP_Possible = True
                    ADLDS_is_installed = False
                    Parts = My.Resources.w7_E_x86_Ref.Split(CChar(vbCrLf))

                Case W7Ex64I
                    BRITENIX_ref = "w7-E-x64-Install-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x64 = True
                    Foundation_is_Embedded = True
                    Foundation_is_WMP_Possible = True
                    ADLDS_is_installed = False
                    Parts = My.Resources.W7_E_x64_install_Ref.Split(CChar(vbCrLf))

                Case W7Ex86I
                    BRITENIX_ref = "w7-E-x86-Install-Ref.txt"
                    Foundation_is_Client = True
                    Foundation_is_x86 = True
                    Foundation_is_Embedded = True
                    Foundation_is_WMP_Possible = True
                    ADLDS_is_installed = False
                    Parts = My.Resources.W7_E_x86_install_Ref.Split(CChar(vbCrLf))

                ' An edition code not listed above stops with an error before any reference is
                ' loaded.
                Case Else
                    Fehler = "Unknown Windows Version of InputFile"
                    GoTo Fehler_Anzeigen

            End Select

            ' Server additions never apply to clients, and VPC never applies to servers.
            If Foundation_is_Client Then ServerAddition_is_installed = False
            If Foundation_is_Server Then VPC_is_installed = False
            For u = 0 To Parts.Length - 1
                ' Mid from position 2 drops the single LF at the start of the line, e.g. vbLf &
                ' "abc" becomes "abc". A line holding only vbLf becomes empty.
                If Left(Parts(u), 1) = vbLf Then
                    Parts(u) = Mid(Parts(u), 2)
                End If
            Next

            ' Pack must be in KB order before the BAD pass and the reference search, because both
            ' stop scanning at the first larger KB.
            SortPack(x, Pack)

            ' The GDR keep list reads IE9_is_installed and Foundation_is_x64, so these calls must
            ' run after the edition switch has set the platform flags.
            Get_Superseded_Updates()
            Get_GDR_Updates_to_keep()
            Get_LDR_Updates_to_keep()

            ' The program folder is put in front of the reference file name, which is then passed
            ' to the loader together with Parts.
            BRITENIX_ref = Dir_of_Prog & BRITENIX_ref

            ' StartInRef receives the edition found in the reference. It must be non-zero and
            ' equal to the input's edition.
            Call Get_Data_From_File(BRITENIX_ref, y, Ref, StartInRef, FoundationRef, Anz_ColumnRef, Test_ref, "ReferenceFile ", Fehler, Parts)

            If Fehler <> "" Then GoTo Fehler_Anzeigen

            If y = 0 Then
                Fehler = "Bad File Format" & vbCrLf & vbCrLf & "No Data Lines found in ReferenceFile"
                GoTo Fehler_Anzeigen
            End If

            If StartInRef = 0 Then
                ' The loader left StartInRef at 0, so the reference named no edition it
                ' recognises.
                Fehler = "Unknown Windows Version of ReferenceFile"
                GoTo Fehler_Anzeigen
            End If

            If StartInRef <> FoundationTypeInp Then
                ' Packages would otherwise be judged against another edition's list, so the two
                ' codes must be identical.
                Fehler = "InputFile Foundation Type and ReferenceFile FoundationType do not match"
                GoTo Fehler_Anzeigen
            End If

            ' The count check during classification expects all Ref hits for one update to sit
            ' next to each other, and this sort provides that.
            SortPack(y, Ref)

            ' Fills PackSpezi(1) to PackSpezi(NumberOfSpezi) for this edition. The index ranges
            ' tested in the loop below refer to those slots.
            Get_SpecialUpdates_ThatMayBeMissing_in_Reference(FoundationTypeInp)

            ' These are special updates the reference may lack. Indices that do not fit this
            ' platform are skipped, e.g. 4-7 on servers and 14-35 outside Embedded.
            For Speziq = 1 To NumberOfSpezi

                If Speziq >= 4 And Speziq <= 7 And Foundation_is_Server Then
                    Continue For
                End If
                If Speziq = 8 And Foundation_is_Client Then
                    Continue For
                End If
                If (Speziq = 10 Or Speziq = 11) And Foundation_is_x86 Then
                    Continue For
                End If
                If Speziq = 12 And FoundationTypeInp = W2008R2CORE Then
                    Continue For
                End If
                If Speziq >= 14 And Speziq <= 35 And Not Foundation_is_Embedded Then
                    Continue For
                End If

                ' 'nocheck' in the version argument lets any version match, so Aus2 counts the Ref
                ' entries with the same KB, name and release type.
                Ana = FindFirst(PackSpezi(Speziq).KB, PackSpezi(Speziq).Name, "nocheck", PackSpezi(Speziq).ReleaseType, Ref, 1, y, Aus, Aus2)

                ' An entry is added only when Ref lacks it. Indices 3-7 and 14-41 are added only
                ' when the input has them, since NumFoundInInput counts the input hits. Indices 1, 2 and
                ' all others are always added.
                If Aus2 = 0 Then
                    Ana = FindFirst(PackSpezi(Speziq).KB, PackSpezi(Speziq).Name, "nocheck", PackSpezi(Speziq).ReleaseType, Pack, 1, x, Aus, NumFoundInInput)

                    Select Case Speziq
                        Case 1, 2
                        Case 3, 4, 5, 6, 7, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41
                            If NumFoundInInput = 0 Then Continue For
                    End Select
                    ' Appending at y + 1 keeps Ref 1-based and relies on the room reserved when
                    ' Ref was sized at the start.
                    y = y + 1
                    ' These additions are counted separately so the dialogs can show reference
                    ' lines as base + added - ignored.
                    Anz_Foundation_ref_Addition = Anz_Foundation_ref_Addition + 1
                    ' The marking loops below run after this, so appended special entries get
                    ' their category flags like every other reference entry.
                    Ref(y) = PackSpezi(Speziq)
                End If

            Next
            ' The appended entries break the order, so Ref is sorted again.
            SortPack(y, Ref)

            'IIS
            For q = 1 To NumberOfIIS_updates
                ' Every category is marked by the same double loop: each KB of the category list
                ' is compared with all of Pack and all of Ref. With 20 KBs, 800 input and 900
                ' reference packages, that is 34,000 comparisons. These loops only ever set flags
                ' to True.
                For js = 1 To x
                    If Pack(js).KB = IIS_Updates(q) Then
                        Pack(js).Is_IIS_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = IIS_Updates(q) Then
                        Ref(js).Is_IIS_update = True
                    End If
                Next
            Next

            'MSMQ
            If FoundationTypeInp <> W2008R2CORE Then
                ' MSMQ packages are not marked on W2008R2CORE. Unless another category claims
                ' them, they count as Other there and the MSMQ option does not affect them.
                For q = 1 To NumberOfMSMQ_updates
                    For js = 1 To x
                        If Pack(js).KB = MSMQ_Updates(q) Then
                            Pack(js).Is_MSMQ_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = MSMQ_Updates(q) Then
                            Ref(js).Is_MSMQ_update = True
                        End If
                    Next
                Next
            End If

            'SNMP
            For q = 1 To NumberOfSNMP_updates
                For js = 1 To x
                    If Pack(js).KB = SNMP_Updates(q) Then
                        Pack(js).Is_SNMP_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = SNMP_Updates(q) Then
                        Ref(js).Is_SNMP_update = True
                    End If
                Next
            Next

            'SUA
            For q = 1 To NumberOfSUA_updates
                For js = 1 To x
                    If Pack(js).KB = SUA_Updates(q) Then
                        Pack(js).Is_SUA_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = SUA_Updates(q) Then
                        Ref(js).Is_SUA_update = True
                    End If
                Next
            Next

            'WMP
            If Foundation_is_WMP_Possible Then
                ' Only editions that set Foundation_is_WMP_Possible mark WMP packages. On the
                ' others, the WMP option finds nothing to remove.
                For q = 1 To NumberOfwmp_Network_sharing_updates
                    For js = 1 To x
                        If Pack(js).KB = wmp_Network_sharing_Updates(q) Then
                            Pack(js).Is_wmp_Network_sharing_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = wmp_Network_sharing_Updates(q) Then
                            Ref(js).Is_wmp_Network_sharing_update = True
                        End If
                    Next
                Next
            End If

            'GroupPolicy
            For q = 1 To NumberOfGroupP_updates
                For js = 1 To x
                    If Pack(js).KB = GroupP_Updates(q) Then
                        Pack(js).Is_GroupP_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = GroupP_Updates(q) Then
                        Ref(js).Is_GroupP_update = True
                    End If
                Next
            Next

            'Drivers
            For q = 1 To NumberOfDriver_updates
                For js = 1 To x
                    If Pack(js).KB = Driver_Updates(q) Then
                        Pack(js).Is_Driver_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = Driver_Updates(q) Then
                        Ref(js).Is_Driver_update = True
                    End If
                Next
            Next

            'Embedded
            Get_Embedded_Updates()
            ' Get_Embedded_Updates fills its list on every run, but the marking happens only on
            ' embedded editions.
            If Foundation_is_Embedded Then
                For q = 1 To NumberOfEmbedded_updates
                    For js = 1 To x
                        If Pack(js).KB = Embedded_Updates(q) Then
                            Pack(js).Is_Embedded_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = Embedded_Updates(q) Then
                            Ref(js).Is_Embedded_update = True
                        End If
                    Next
                Next
            End If

            'HyperV
            If Foundation_is_Domain_Controller_Possible Then
                ' Hyper-V packages are marked only on the editions that allow a domain controller:
                ' W2008R2, W2008R2CORE and WMS2011.
                For q = 1 To NumberOfHyperV_updates
                    For js = 1 To x
                        If Pack(js).KB = HyperV_Updates(q) Then
                            Pack(js).Is_HyperV_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = HyperV_Updates(q) Then
                            Ref(js).Is_HyperV_update = True
                        End If
                    Next
                Next
            End If

            'Remote FX
            If FoundationTypeInp = W2008R2 Then
                ' Only the full W2008R2 edition marks RemoteFX packages, so on W2008R2CORE the
                ' RemoteFX slot of Cal_counters stays at 0 even though its test admits that
                ' edition.
                For q = 1 To NumberOfremoteFX_updates
                    For js = 1 To x
                        If Pack(js).KB = remoteFX_Updates(q) Then
                            Pack(js).Is_RemoteFx_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = remoteFX_Updates(q) Then
                            Ref(js).Is_RemoteFx_update = True
                        End If
                    Next
                Next
            End If

            'Drivers for virtual machines running under HyperV
            If Not Foundation_is_Domain_Controller_Possible And Not VPC_is_installed Then
                ' VM driver packages are marked on editions without a domain controller and
                ' without VPC installed. Servers have VPC forced off, so SBS2011, WSS2008 and
                ' WHS2011 always qualify.
                For q = 1 To NumberOfVMdriver_updates
                    For js = 1 To x
                        If Pack(js).KB = VMdriver_Updates(q) Then
                            Pack(js).Is_VMdriver_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = VMdriver_Updates(q) Then
                            Ref(js).Is_VMdriver_update = True
                        End If
                    Next
                Next
            End If

            'Cluster
            If FoundationTypeInp = W2008R2 Or FoundationTypeInp = W2008R2CORE Then
                ' Cluster packages are marked only on the two W2008R2 editions, and Cal_counters
                ' counts them only on servers.
                For q = 1 To NumberOfCluster_updates
                    For js = 1 To x
                        If Pack(js).KB = Cluster_Updates(q) Then
                            Pack(js).Is_Cluster_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = Cluster_Updates(q) Then
                            Ref(js).Is_Cluster_update = True
                        End If
                    Next
                Next
            End If

            'NFS
            Get_NFS_Updates()
            For q = 1 To NumberOfNFS_updates
                For js = 1 To x
                    If Pack(js).KB = NFS_Updates(q) Then
                        Pack(js).Is_NFS_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = NFS_Updates(q) Then
                        Ref(js).Is_NFS_update = True
                    End If
                Next
            Next

            'RSAT
            If Foundation_is_Client And Not Foundation_is_Embedded Then
                ' RSAT packages are marked only on non-embedded clients.
                For q = 1 To NumberOfRSAT_updates
                    For js = 1 To x
                        If Pack(js).KB = RSAT_Updates(q) Then
                            Pack(js).Is_RSAT_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = RSAT_Updates(q) Then
                            Ref(js).Is_RSAT_update = True
                        End If
                    Next
                Next
            End If

            'ADLDS
            If FoundationTypeInp = W7x64 Or FoundationTypeInp = W7x86 Then
                ' AD LDS packages are marked only on the plain Win7 x64 and x86 editions.
                For q = 1 To NumberOfADLDS_updates
                    For js = 1 To x
                        If Pack(js).KB = ADLDS_Updates(q) Then
                            Pack(js).Is_ADLDS_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = ADLDS_Updates(q) Then
                            Ref(js).Is_ADLDS_update = True
                        End If
                    Next
                Next
            End If

            ' On servers every RSAT and ADLDS flag is cleared again, whatever set it, so the later
            ' RSAT and ADLDS tests never see a server package with these flags.
            If Foundation_is_Server Then
                For js = 1 To x
                    Pack(js).Is_RSAT_update = False
                    Pack(js).Is_ADLDS_update = False
                Next
                For js = 1 To y
                    Ref(js).Is_RSAT_update = False
                    Ref(js).Is_ADLDS_update = False
                Next
            End If

            'remove RSAT?
            If ADLDS_is_installed And Not RSAT_is_installed Then
                ' A package in both lists is kept only as AD LDS when AD LDS is installed and RSAT
                ' is not, so its missing or ignored decision follows ADLDS_is_installed.
                For js = 1 To x
                    If Pack(js).Is_RSAT_update And Pack(js).Is_ADLDS_update Then Pack(js).Is_RSAT_update = False
                Next
                For js = 1 To y
                    If Ref(js).Is_RSAT_update And Ref(js).Is_ADLDS_update Then Ref(js).Is_RSAT_update = False
                Next
            End If

            'remove ADLDS?
            If Not ADLDS_is_installed And RSAT_is_installed Then
                ' In the reverse case, with RSAT installed and AD LDS not, a shared package stays
                ' RSAT only.
                For js = 1 To x
                    If Pack(js).Is_RSAT_update And Pack(js).Is_ADLDS_update Then Pack(js).Is_ADLDS_update = False
                Next
                For js = 1 To y
                    If Ref(js).Is_RSAT_update And Ref(js).Is_ADLDS_update Then Ref(js).Is_ADLDS_update = False
                Next
            End If

            'MediaServer
            If Foundation_is_Domain_Controller_Possible Then
                ' MediaServer packages are marked on the same three editions as Hyper-V.
                For q = 1 To NumberOfMediaServer_updates
                    For js = 1 To x
                        If Pack(js).KB = MediaServer_Updates(q) Then
                            Pack(js).Is_MediaServer_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = MediaServer_Updates(q) Then
                            Ref(js).Is_MediaServer_update = True
                        End If
                    Next
                Next
            End If

            'Windows Update Agent
            For q = 1 To NumberOfWUA_updates
                ' WUA packages are marked on every edition.
                For js = 1 To x
                    If Pack(js).KB = WUA_Updates(q) Then
                        Pack(js).Is_WUA_update = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = WUA_Updates(q) Then
                        Ref(js).Is_WUA_update = True
                    End If
                Next
            Next

            'VPC
            If Foundation_is_Client And Not Foundation_is_Embedded Then
                ' VPC packages are marked only on non-embedded clients, under the same condition
                ' as RSAT.
                For q = 1 To NumberOfVPC_updates
                    For js = 1 To x
                        If Pack(js).KB = VPC_Updates(q) Then
                            Pack(js).Is_VPC_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = VPC_Updates(q) Then
                            Ref(js).Is_VPC_update = True
                        End If
                    Next
                Next
            End If

            'WIF
            If Not Foundation_is_Embedded Then
                ' WIF packages are marked on every edition except the embedded ones.
                For q = 1 To NumberOfWIF_updates
                    For js = 1 To x
                        If Pack(js).KB = WIF_Updates(q) Then
                            Pack(js).Is_WIF_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = WIF_Updates(q) Then
                            Ref(js).Is_WIF_update = True
                        End If
                    Next
                Next
            End If

            'ADFS
            If FoundationTypeInp = W2008R2 Or FoundationTypeInp = WMS2011 Or FoundationTypeInp = SBS2011 Then
                ' ADFS packages are marked only on W2008R2, WMS2011 and SBS2011.
                For q = 1 To NumberOfADFS_updates
                    For js = 1 To x
                        If Pack(js).KB = ADFS_Updates(q) Then
                            Pack(js).Is_ADFS_update = True
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = ADFS_Updates(q) Then
                            Ref(js).Is_ADFS_update = True
                        End If
                    Next
                Next
            End If

            'remove WIF?
            If ADFS_is_installed And Not WIF_is_installed Then
                ' A package in both the WIF and ADFS lists is treated as ADFS only when ADFS is
                ' installed and WIF is not. The next block handles the opposite case.
                For js = 1 To x
                    If Pack(js).Is_WIF_update And Pack(js).Is_ADFS_update Then Pack(js).Is_WIF_update = False
                Next
                For js = 1 To y
                    If Ref(js).Is_WIF_update And Ref(js).Is_ADFS_update Then Ref(js).Is_WIF_update = False
                Next
            End If

            'remove ADFS?
            If Not ADFS_is_installed And WIF_is_installed Then
                For js = 1 To x
                    If Pack(js).Is_WIF_update And Pack(js).Is_ADFS_update Then Pack(js).Is_ADFS_update = False
                Next
                For js = 1 To y
                    If Ref(js).Is_WIF_update And Ref(js).Is_ADFS_update Then Ref(js).Is_ADFS_update = False
                Next
            End If

            'BPA
            If Foundation_is_Server Or FoundationTypeInp = W7x64 Then
                ' BPA packages are marked on servers and on W7x64 only. Each hit also takes the
                ' BPA entry's name and is flagged as an Other addition named ClientBPA.
                For q = 1 To NumberOfBPA_updates
                    For js = 1 To x
                        If Pack(js).KB = BPA_Updates(q).kb Then
                            Pack(js).Is_BPA_update = True
                            Pack(js).Is_BPA_Name = BPA_Updates(q).name
                            Pack(js).Is_Other_Addition_update = True
                            Pack(js).Is_Other_Addition_name = ClientBPA
                        End If
                    Next
                    For js = 1 To y
                        If Ref(js).KB = BPA_Updates(q).kb Then
                            Ref(js).Is_BPA_update = True
                            Ref(js).Is_BPA_Name = BPA_Updates(q).name
                            Ref(js).Is_Other_Addition_update = True
                            Ref(js).Is_Other_Addition_name = ClientBPA
                        End If
                    Next
                Next
            End If

            'Nur Client-BPA is OK, Server-BPA wird bei Client auf False gesetzt
            If FoundationTypeInp = W7x64 Then
                ServerBPA_is_installed = False
                ' The Contains test keeps 'ClientBPA' from appearing twice in Other_Addition_Txt.
                If ClientBPA_is_installed Then
                    Other_Addition_is_installed = True
                    If Not Other_Addition_Txt.Contains("ClientBPA" & vbCrLf) Then Other_Addition_Txt &= "ClientBPA" & vbCrLf
                End If
            Else
                ' On every other edition client BPA is turned off and BPA packages lose their
                ' Other flag. Is_BPA_update stays set, so they are still handled as server BPA.
                ClientBPA_is_installed = False
                For js = 1 To x
                    If Pack(js).Is_Other_Addition_update And Pack(js).Is_BPA_update Then Pack(js).Is_Other_Addition_update = False
                Next
                For js = 1 To y
                    If Ref(js).Is_Other_Addition_update And Ref(js).Is_BPA_update Then Ref(js).Is_Other_Addition_update = False
                Next
            End If

            'GDR-LDR to keep?
            For q = 1 To NumberOfGDR_Updates_to_Keep
                ' The loops start at 1, so the placeholder 1 in slot 0 of each keep list is never
                ' matched. GDR entries match only non-LDR packages, and LDR entries only LDR
                ' packages.
                For js = 1 To x
                    If Pack(js).KB = GDR_Updates_to_Keep(q) And Not Pack(js).LDR_Pack Then
                        Pack(js).is_GDR_LDR_to_KEEP = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = GDR_Updates_to_Keep(q) And Not Ref(js).LDR_Pack Then
                        Ref(js).is_GDR_LDR_to_KEEP = True
                    End If
                Next
            Next
            For q = 1 To NumberOfLDR_Updates_to_Keep
                For js = 1 To x
                    If Pack(js).KB = LDR_Updates_to_Keep(q) And Pack(js).LDR_Pack Then
                        Pack(js).is_GDR_LDR_to_KEEP = True
                    End If
                Next
                For js = 1 To y
                    If Ref(js).KB = LDR_Updates_to_Keep(q) And Ref(js).LDR_Pack Then
                        Ref(js).is_GDR_LDR_to_KEEP = True
                    End If
                Next
            Next

            ' FirstUpdate stays 1 for the whole classification pass, so every search covers all of
            ' Ref.
            FirstUpdate = 1
            NumBad = 0
            For js = 1 To x
                ' Mid with length 3 also matches "BAD/IGNORE". Entries marked that way a few lines
                ' below lie after js, so the outer loop counts them in NumBad as well when it
                ' reaches them.
                If Mid(Pack(js).StatusOfPack, 1, 3) = "BAD" Then
                    NumBad = NumBad + 1
                    For j = js + 1 To x
                        ' Pack must be in ascending KB order here. A BAD entry carries its KB
                        ' negated, so it sorts ahead of every positive KB. The scan for the
                        ' matching positive KB stops at the first larger KB.
                        If Pack(j).KB > -Pack(js).KB Then Exit For
                        If Pack(j).KB = -Pack(js).KB Then
                            ' The matching package is negated too. After the re-sort below, every
                            ' part of a BAD update sits among the negative KBs and is kept out of
                            ' the normal reference match.
                            Pack(j).KB = -Pack(j).KB
                            ' A part that is Not Present is only marked BAD/IGNORE, since nothing
                            ' is installed to remove. A present part gets BAD and must be removed
                            ' and added again.
                            If Pack(j).State = "Not Present" Then
                                Pack(j).StatusOfPack = "BAD/IGNORE"
                                ' The KB was just negated, so -KB prints the positive number in
                                ' the message.
                                Pack(j).StatusInfoOfPack = "A Problem has occurred during the installation of this " & Pack(j).ReleaseType & ". You can't remove this package! Try re-installation of " & -Pack(j).KB & " first! "
                            Else
                                Pack(j).StatusOfPack = "BAD"
                                Pack(j).StatusInfoOfPack = "A Problem has occurred during the installation of this " & Pack(j).ReleaseType & ". You must remove " & -Pack(j).KB & " and then try to add it again! "
                            End If
                        End If
                    Next j
                End If
            Next js

            ' The negated KBs changed the order, so Pack is sorted again before the reference
            ' comparison.
            SortPack(x, Pack)

            ' Classifies each input package once. Packages without a reference entry are judged by
            ' the support lists, and matched ones by version.
            For js = 1 To x
                With Pack(js)
                    ' Packages with no reference entry (Aus2 = 0) are classified by the lists
                    ' below. Packages that were found go to the version comparison in the Else
                    ' branch.
                    Ana = FindFirst(.KB, .Name, "nocheck", "nocheck", Ref, FirstUpdate, y, Aus, Aus2)
                    If Aus2 = 0 Then
                        ' Zero or negated KBs land here. BAD entries keep their status, and the
                        ' others are judged by state and release type.
                        If .KB <= 0 Then
                            If .StatusOfPack = "BAD" Or .StatusOfPack = "BAD/IGNORE" Then
                                Continue For
                            End If
                            If .State = "Superseded" Or .State = "Uninstall Pending" Then
                                .StatusOfPack = "IGNORE"
                                .StatusInfoOfPack = "The [" & Anz_Column(2) & "] of this update is '" & .State & "'. You can REMOVE it! "
                                ' A 6.1.7600.16385 package belongs to RTM. Finding one sets
                                ' RTM_FILES_FOUND, which later turns off the remover and copier
                                ' and triggers the closing warning.
                                If .VersionText = "6.1.7600.16385" Then
                                    If .ReleaseType = "Foundation" Or .ReleaseType = "Language Pack" Then
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This " & .ReleaseType & " belongs to RTM. To remove this use 'DISM.exe /online /Cleanup-Image /spsuperseded /hidesp'"
                                        RTM_FILES_FOUND = True
                                    End If
                                End If
                            ' Local packs are judged by version alone: 6.1.7601.17514 is accepted,
                            ' 6.1.7600.16385 becomes IGNORE, and any other version is unknown.
                            ElseIf .ReleaseType = "Local Pack" Then
                                Select Case .VersionText
                                    Case "6.1.7601.17514"
                                        .StatusOfPack = "OK"
                                    Case "6.1.7600.16385"
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This is an old Local Pack for RTM! Nevertheless, there is no need to update!"
                                    Case Else
                                        .StatusOfPack = "unknown"
                                        .StatusInfoOfPack = .ReleaseType & "'s version is unknown! Report to Halvard!"
                                End Select
                            Else
                                ' Any other package with a zero or negated KB that is not BAD,
                                ' superseded or a local pack gets the status unknown.
                                .StatusOfPack = "unknown"
                                .StatusInfoOfPack = .ReleaseType & " NOT found in the Reference"
                            End If
                        Else
                            'All OldUpdatesThatApply must be deinstalled
                            For a1 = 1 To NumberOfOldUpdates
                                ' The support lists are tried in the order old updates, SP1, RTM
                                ' and beta, so the first list that holds the KB decides the
                                ' status.
                                If .KB = OldUpdatesThatApply(a1) Then
                                    .StatusOfPack = "REMOVE"
                                    .StatusInfoOfPack = "This is an update for RTM. You can REMOVE it!"
                                    ' Naechstes_Update sits just before Next, so this jump ends
                                    ' the handling of the current package.
                                    GoTo Naechstes_Update
                                End If
                            Next
                            'All updates included in SP1 must be deinstalled
                            For a1 = 1 To NumberOfUpdates_included_in_SP1
                                If .KB = Updates_included_in_SP1(a1) Then
                                    ' A Superseded or Uninstall Pending state turns REMOVE into
                                    ' IGNORE. The final status pass later turns such IGNORE
                                    ' entries into REMOVE again.
                                    If .State = "Superseded" Or .State = "Uninstall Pending" Then
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This update is included in SP1 and its [" & Anz_Column(2) & "] is '" & .State & "', too. You can REMOVE it! "
                                        GoTo Naechstes_Update
                                    End If
                                    .StatusOfPack = "REMOVE"
                                    .StatusInfoOfPack = "This update is included in SP1. You can REMOVE it! "
                                    GoTo Naechstes_Update
                                End If
                            Next
                            'All updates for RTM must be deinstalled
                            For a1 = 1 To NumberOfUpdates_for_RTM
                                ' Same pattern as the SP1 list, with its own texts.
                                If .KB = Updates_for_RTM(a1) Then
                                    If .State = "Superseded" Or .State = "Uninstall Pending" Then
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This is an update for RTM and also it's [" & Anz_Column(2) & "] is '" & .State & "'. You can REMOVE it! "
                                        GoTo Naechstes_Update
                                    End If
                                    .StatusOfPack = "REMOVE"
                                    .StatusInfoOfPack = "This is an update is for RTM. You can REMOVE it! "
                                    GoTo Naechstes_Update
                                End If
                            Next
                            'All beta updates must be deinstalled
                            For a1 = 1 To NumberOfBeta_updates
                                ' The name test makes any package with "BETA" in its name count,
                                ' whatever its KB. It applies only while Beta_Updates has at least
                                ' one entry, since the test sits inside that loop.
                                If .KB = Beta_Updates(a1) Or .Name.Contains("BETA") Then
                                    ' Same pattern for beta packages.
                                    If .State = "Superseded" Or .State = "Uninstall Pending" Then
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This Update is a Pre-Beta, Beta or Release Candidate Update and also it's [" & Anz_Column(2) & "] is '" & .State & "'. You can REMOVE it! "
                                        GoTo Naechstes_Update
                                    End If
                                    .StatusOfPack = "REMOVE"
                                    .StatusInfoOfPack = "This Update is a Pre-Beta, Beta or Release Candidate Update. You can REMOVE it! "
                                    GoTo Naechstes_Update
                                End If
                            Next

                            'Notwendig wegen WinEmb-Feature-Pack "Internet Explorer 8 Feature Pack 1.0"
                            If .ReleaseType = "Feature Pack" And .KB = 976932 And .Name.StartsWith("WinEmb") Then
                                ' A WinEmb feature pack with KB 976932 is accepted as OK with a
                                ' note, without any reference check.
                                .StatusOfPack = "OK"
                                .StatusInfoOfPack = "Unknown WinEmb Feature Packs are NOT checked at the moment! "

                            ElseIf .ReleaseType = "Local Pack" Then
                                Select Case .VersionText
                                    Case "6.1.7601.17514"
                                        .StatusOfPack = "OK"
                                    Case "6.1.7600.16385"
                                        .StatusOfPack = "IGNORE"
                                        .StatusInfoOfPack = "This is an old Local Pack for RTM! Nevertheless, there is no need to update!"
                                    Case Else
                                        .StatusOfPack = "unknown"
                                        .StatusInfoOfPack = .ReleaseType & "'s version is unknown! Report to Halvard!"
                                End Select

                            Else
                                'Notwendig wegen WinHelp for Servers
                                If .KB = 917607 Then
                                    ' Only the client-named WinHelp package on a server foundation
                                    ' is marked REMOVE. Any other package with this KB keeps
                                    ' whatever status it already carries, since none is set here.
                                    If .Name = "Winhelp-Update-Client-TopLevel" And Foundation_is_Server Then
                                        .StatusOfPack = "REMOVE"
                                        .StatusInfoOfPack = "This WinHelp package is for client foundations! There is also a server version! "
                                    End If
                                ElseIf .KB = 2416007 AndAlso .VersionText = "6.1.1.0" Then
                                    .StatusOfPack = "REMOVE"
                                    .StatusInfoOfPack = "This is an update is for RTM. You can REMOVE it! "
                                Else
                                    ' Every other unmatched package gets unknown, with a note that
                                    ' it may be new or old.
                                    .StatusOfPack = "unknown"
                                    .StatusInfoOfPack = "Not found in Reference! [BRITENIX-State] is either OK, if it is a new " & .ReleaseType & " or [BRITENIX-State] should be REMOVE, if it is an old one or applies, but does nothing ! "
                                End If
                            End If
                        End If
                    Else
                        ' 958559 on servers and 2603229 skip the version check through Continue
                        ' For. 2506143 gets its note but is still compared, and that note can be
                        ' overwritten.
                        Select Case .KB
                            Case 2506143
                                .StatusInfoOfPack = "DO NOT INTEGRATE THIS UPDATE into the DVD-wim! OS installation will FAIL!!!! "
                                .StatusOfPack = "IGNORE"
                            ' On servers 958559 becomes REMOVE and skips the version check. On
                            ' clients it is compared like any other package.
                            Case 958559
                                If Foundation_is_Server Then
                                    .StatusInfoOfPack = "Do not integrate Virtual PC in a server wim! It will not work! Use Hyper-V instead. "
                                    .StatusOfPack = "REMOVE"
                                    Continue For
                                End If
                            ' 2603229 is OK when installed and IGNORE otherwise, with no version
                            ' comparison.
                            Case 2603229
                                .StatusInfoOfPack = "Do not integrate this update into an offline image. You must install it online! "
                                If .State = "Installed" Then
                                    .StatusOfPack = "OK"
                                Else
                                    .StatusOfPack = "IGNORE"
                                End If
                                Continue For
                        End Select

                        ' With several reference entries for this update the order of preference
                        ' is: same version and language first, then same version with any
                        ' language, then same version alone.
                        If Aus2 <> 1 Then

                            ' FindFirst reports the first index (Ana), the last index (Aus) and
                            ' the count (Aus2). In the sorted Ref all hits must be adjacent, e.g.
                            ' Ana = 40 and Aus = 42 require Aus2 = 3. Any other count stops with
                            ' an error.
                            If Aus - Ana + 1 <> Aus2 Then
                                ' Fehler_Anzeigen ends the program after its dialog, so this error
                                ' stops the whole run.
                                Fehler = "Unexpected Error Sort" & vbCrLf & "You should not see this" & vbCrLf & "Please send packages.txt file to Halvard"
                                GoTo Fehler_Anzeigen
                            End If
                            'Here we compare all identical Versions and Languages
                            For j = Ana To Aus
                                ' An exact match of version text and language is OK with no note.
                                ' Version text is compared as a string here, while CompVersion
                                ' below compares parsed versions.
                                If .VersionText = Ref(j).VersionText And .Language = Ref(j).Language Then
                                    .StatusOfPack = "OK"
                                    GoTo Naechstes_Update
                                End If
                            Next
                            'Language pack: compare with all languages
                            If .Language <> "" Then
                                ' The first pass accepts a same-version entry with any non-empty
                                ' language, and the second accepts a same-version entry even
                                ' without one. Both add a note naming both languages. A package
                                ' without a language skips both passes and goes to CompVersion.
                                For j = Ana To Aus
                                    If .VersionText = Ref(j).VersionText And Ref(j).Language <> "" Then
                                        .StatusOfPack = "OK"
                                        .StatusInfoOfPack = "Nevertheless, the languages differ (Input:" & .Language & "|Ref:" & Ref(j).Language & "). "
                                        GoTo Naechstes_Update
                                    End If
                                Next
                                For j = Ana To Aus
                                    If .VersionText = Ref(j).VersionText Then
                                        .StatusOfPack = "OK"
                                        .StatusInfoOfPack = "Nevertheless, the languages differ (Input:" & .Language & "|Ref:" & Ref(j).Language & "). "
                                        GoTo Naechstes_Update
                                    End If
                                Next
                            End If

                        End If
                        'Compare the version numbers of found updates
                        Select Case CompVersion(.Version, Ref(Ana).Version)
                            ' With several reference entries, only the first one, Ref(Ana), is
                            ' used for the version comparison and later for the file name. With a
                            ' single entry the language is never compared, so an equal version is
                            ' OK whatever the language.
                            Case 1
                                .StatusOfPack = "OK"
                                .StatusInfoOfPack = "The version is higher than that of the Reference(" & Ref(Ana).VersionText & ")"
                                GoTo Naechstes_Update
                            ' Of the three overrides, the KEEP for 976902 is collected by neither
                            ' script list, while the REMOVE for 958488 puts it into the remover.
                            Case 0
                                .StatusOfPack = "OK"
                                Select Case .KB
                                    Case 976902
                                        .StatusInfoOfPack = "You cannot remove this Update (SP1 windows-servicingstack)! "
                                        .StatusOfPack = "KEEP"
                                    Case 958488
                                        .StatusInfoOfPack = "Installed with .NET 4, but does nothing if SP1 is installed!"
                                        .StatusOfPack = "REMOVE"
                                    Case 947821
                                        .StatusInfoOfPack = "This Update should not be installed/integrated with dism! Run the file " & Ref(Ana).filename & " after installation of OS"
                                        .StatusOfPack = "IGNORE"
                                End Select
                                GoTo Naechstes_Update
                            ' Only a lower version falls through to the search for a newer
                            ' installed copy below.
                            Case -1
                                'Everything is OK
                            Case Else
                                ' Any CompVersion result other than 1, 0 or -1 leaves the status
                                ' as it was.
                                GoTo Naechstes_Update
                        End Select

                        'the new version is available, check for a newer installed one
                        NewerVers = -1
                        ' Later entries with the same KB are other installed versions of this
                        ' update. The scan ends at the first larger KB, which depends on Pack
                        ' being sorted by KB. NewerVers stays -1 when none reaches the reference
                        ' version.
                        For j = js + 1 To x
                            ' Example: KB 100 sits at js with version 1.0 and at js + 1 with 1.2,
                            ' and the reference has 1.1. CompVersion gives 1 for js + 1, so the
                            ' entry at js becomes REMOVE with the note that a newer version is
                            ' installed.
                            If .KB < Pack(j).KB Then Exit For
                            NewerVers = CompVersion(Pack(j).Version, Ref(Ana).Version)
                            If NewerVers >= 0 Then Exit For
                        Next j

                        ' The reference file name is stored because this package is older than the
                        ' reference, and the script lists take their file names from this field.
                        .filename = Ref(Ana).filename

                        ' A NewerVers of 1 or 0 means a newer or equal version is already
                        ' installed, so this copy only needs removing. A value of -1 means the
                        ' reference version still has to be installed.
                        Select Case NewerVers
                            Case 1
                                .StatusOfPack = "REMOVE"
                                .StatusInfoOfPack = "The version of this package is lower than that of the reference(" & Ref(Ana).VersionText & ")! A newer version is installed! "
                            Case 0
                                .StatusOfPack = "REMOVE"
                                .StatusInfoOfPack = "The version of this package is lower than that of the reference(" & Ref(Ana).VersionText & ")! The reference version is installed! "
                            Case -1
                                'no newer version available
                                .StatusOfPack = "REMOVE/ADD"
                                .StatusInfoOfPack = "The version of this update is lower than that of the reference(" & Ref(Ana).VersionText & ")! INSTALL the new version! (If you want to remove the old version in an offline image, you have to remove it BEFORE you install the new version!) "
                        End Select

                        'for multilanguage package updates
                        If js > 1 AndAlso (Pack(js - 1).KB = .KB And Pack(js - 1).Name = .Name) Then
                            ' A previous entry with the same KB, name and version text hands over
                            ' its status, note and type, overriding the result just set. With two
                            ' identical language variants, the second repeats the first one's
                            ' REMOVE/ADD.
                            If Pack(js - 1).VersionText = .VersionText Then
                                'same version, just copy statuses
                                .StatusOfPack = Pack(js - 1).StatusOfPack
                                .StatusInfoOfPack = Pack(js - 1).StatusInfoOfPack
                                .BRITENIX_TYP = Pack(js - 1).BRITENIX_TYP
                            ' With a different version, only the states Superseded and Uninstall
                            ' Pending change the status, to IGNORE. Otherwise the NewerVers result
                            ' stands.
                            ElseIf .State = "Superseded" Or .State = "Uninstall Pending" Then
                                .StatusOfPack = "IGNORE"
                                .StatusInfoOfPack = "The [" & Anz_Column(2) & "] of this update is '" & .State & "'. You can REMOVE it! "
                            End If
                        End If

                        ' For these KBs the status set here overrides the result of the version
                        ' comparison.
                        Select Case .KB
                            Case 2506143
                                ' With WinMan installed the old 2506143 must go first, so it
                                ' becomes REMOVE instead of REMOVE/ADD. The missing-package branch
                                ' gives the new copy ADDLATER under the same condition.
                                If WinMan_is_installed Then
                                    .StatusInfoOfPack = "You must remove the old version before the new version can be installed! "
                                    .StatusOfPack = "REMOVE"
                                End If
                            Case 947821
                                .StatusInfoOfPack = "You have installed an old version! This Update should not be installed/integrated with dism! Run the file " & Ref(Ana).filename & " after installation of OS"
                                .StatusOfPack = "IGNORE"
                            Case 2545698
                                If .VersionText = "6.1.1.3" Then
                                    .StatusInfoOfPack = "For online only: You must first install version 6.1.1.3 as GDR & LDR. Then " &
                                        "install 6.1.1.5 as GDR & LDR. Then you can remove 6.1.1.3"
                                    .StatusOfPack = "REMOVELATER"
                                End If
                        End Select
                    End If
                End With
' Target of every early exit in the classification loop; control falls through to Next.
Naechstes_Update:
            Next

            ' Reset before the missing-package scan, which counts the reference packages appended
            ' to Pack.
            NumMissing = 0

            getop1.Action_Text.Text = "Checking for missing Updates"

            ' StartInRef equals FoundationTypeInp by now, so both labels show the same edition
            ' name, e.g. 'Win7x64'.
            getop1.FoundationRef.Text = WinType(StartInRef)
            getop2.FoundationRef.Text = WinType(StartInRef)

            getop1.FoundationIn.Text = WinType(FoundationTypeInp)
            getop2.FoundationIn.Text = WinType(FoundationTypeInp)

            ' Reference lines are shown as base + special additions - ignored.
            getop1.DataLines.Text = CStr(x - NumMissing)
            ' Nothing has been ignored yet, hence the literal '- 0'. For example, y = 812 with 6
            ' additions shows '806 + 6 - 0'.
            getop1.DataLinesRef.Text = CStr(y - Anz_Foundation_ref_Addition) & " + " & CStr(Anz_Foundation_ref_Addition) & " - 0"
            getop1.MissingPackages.Text = CStr(NumMissing)
            getop1.Outputfilename.Visible = True
            getop1.Outputfilename.Text = "1 of " & y
            getop1.ProgressBar1.Visible = True

            ' The bar runs over the reference entries, since the scan below walks through Ref.
            getop1.ProgressBar1.Maximum = y
            getop1.ProgressBar1.Minimum = 0
            getop1.ProgressBar1.Value = 0
            ' Progress redraws are throttled with Step = max(x / 100, 1) * 2, e.g. 850 packages
            ' give a step of 17 and 50 packages a step of 2.
            getop1.ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)

            ' The BAD count is shown on both overview forms only when there is at least one BAD
            ' package.
            If NumBad <> 0 Then
                getop1.Num_of_Bad_Found.Text = CStr(NumBad)
                getop2.Num_of_Bad_Found.Text = CStr(NumBad)
            End If

            DoNotIgnoreAny = False
            ' getop1 is shown modal first, for the options, and is then reused modeless as the
            ' progress display.
            getop1.ShowDialog()

            If Not JaClicked Then
                GoTo Programmende
            End If

            ' The options are frozen once the scan starts, because the checks below read them for
            ' every reference entry.
            getop1.Check_for_IE8.Enabled = False
            getop1.Check_for_ServerBPA.Enabled = False
            getop1.Check_for_ADFS.Enabled = False
            getop1.Check_for_MediaServer.Enabled = False
            getop1.Check_for_IE8.Enabled = False
            getop1.Check_for_RSAT.Enabled = False
            getop1.Check_for_ADLDS.Enabled = False
            getop1.Check_for_VPC.Enabled = False
            getop1.Check_for_WIF.Enabled = False
            getop1.Check_for_WUA.Enabled = False
            getop1.Check_for_ServerAddition.Enabled = False
            getop1.Check_for_Other_Addition.Enabled = False
            getop1.Check_for_SystemReadiness.Enabled = False
            getop1.Check_for_WinHelp.Enabled = False
            getop1.Check_for_Fmapi.Enabled = False
            getop1.Check_for_MSAgent.Enabled = False
            getop1.Check_for_NTBackup.Enabled = False
            getop1.Check_for_BrowserChoice.Enabled = False
            getop1.Check_for_AMDCoreParking.Enabled = False
            getop1.Check_for_WindowsActivation.Enabled = False
            getop1.Check_for_ClientBPA.Enabled = False
            getop1.Check_for_WinMan.Enabled = False

            getop1.UseWaitCursor = True

            ' The same pair of checks runs before each later dialog. When Label14 is visible,
            ' Timer1 stops and Num_of_Bad_Found stays visible. When RTM files were found, Timer2
            ' stops and the spsuperseded notice stays visible.
            If getop1.Label14.Visible Then
                getop1.Timer1.Stop()
                getop1.Num_of_Bad_Found.Visible = True
            End If

            If RTM_FILES_FOUND Then
                getop1.Timer2.Stop()
                getop1.spsuperseded_NOT_RUN.Visible = True
            End If

            getop1.MissingPackages.Visible = True
            getop2.MissingPackages.Visible = True
            getop1.Label8.Visible = True
            getop2.Label8.Visible = True

            ' The checkbox is read once, before it is disabled.
            DoNotIgnoreAny = getop1.Do_not_ignore_any.Checked
            getop1.Do_not_ignore_any.Enabled = False
            getop1.CANCEL_Button.Enabled = False
            getop1.CANCEL_Button.Visible = False
            getop1.OK_Button.Enabled = False
            getop1.OK_Button.Visible = False
            ' Shown modeless so the loop below keeps running. The getop1.Update() calls repaint
            ' it, since no message loop runs during the scan.
            getop1.Show()
            ' ii counts reference entries that are absent from the input but ignored by the
            ' options, shown as the '- ii' part of the reference count. The category removals add
            ' to it later.
            ii = 0
            'Find missing updates
            For js = 1 To y
                ' The bar is redrawn only after js has moved Step past the last value shown, and
                ' always at the first and last entry.
                If js >= getop1.ProgressBar1.Value + getop1.ProgressBar1.Step Or js = 1 Or js = y Then
                    ' Example: with Step 17 the bar moves at js = 1, then at 18, 35 and so on, and
                    ' once more at the last entry.
                    getop1.ProgressBar1.Value = js
                    getop1.DataLines.Text = CStr(x - NumMissing)
                    getop1.DataLinesRef.Text = CStr(y - Anz_Foundation_ref_Addition) & " + " & CStr(Anz_Foundation_ref_Addition) & " - " & CStr(ii)
                    getop1.MissingPackages.Text = CStr(NumMissing)
                    getop1.Outputfilename.Text = js & " of " & y
                    getop1.Update()
                End If

                With Ref(js)
                    ' ReleaseTypeSearch is set for every entry, so no value carries over from the
                    ' previous one.
                    ReleaseTypeSearch = ""
                    If .ReleaseType = "Update" Or .ReleaseType = "Hotfix" Or .ReleaseType = "Security Update" Then
                        ReleaseTypeSearch = "nocheck"
                    Else
                        ReleaseTypeSearch = .ReleaseType
                    End If
                    ' Updates, hotfixes and security updates are matched without their release
                    ' type. A package listed under another of these three types therefore still
                    ' counts as present.
                    Ana = FindFirst(.KB, .Name, "nocheck", ReleaseTypeSearch, Pack, FirstUpdate, x, Aus, Aus2)

                    'Ignored packages are only counted
                    If .KB = 976932 And Not DoNotIgnoreAny Then
                        ' Only ignored entries that are really absent from the input are counted.
                        ' An ignored entry that is present passes without any action.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ' KB 982861 is ignored only for its language-specific entries. The
                    ' language-neutral entry continues down the chain.
                    ElseIf .KB = 982861 And Not .Language = "" And Not DoNotIgnoreAny Then
                        ' Same count for the language-specific entries of 982861.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (.State = "Superseded" Or .State = "Uninstall Pending") And Not DoNotIgnoreAny Then
                        ' With 'do not ignore any' set, superseded and pending reference entries
                        ' pass this test, reach the add branch and become OK/IGNORE there.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_IE8.Checked AndAlso .Is_IE8_update Then
                        ' The IE8 test does not look at DoNotIgnoreAny, so an unchecked IE8 box
                        ' ignores IE8 entries even when 'do not ignore any' is set.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf .Is_IE9_update And Not IE9_is_installed And Not DoNotIgnoreAny Then
                        ' IE9 has no option box here. Its entries are ignored whenever IE9 is not
                        ' installed, unless 'do not ignore any' is set.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_RSAT.Checked And Not Foundation_is_Server) AndAlso (.Is_RSAT_update And Not RSAT_is_installed And Not DoNotIgnoreAny) Then
                        ' RSAT entries are ignored only on non-server foundations, and only with
                        ' the box unchecked and RSAT not installed.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_ADLDS.Checked And Not Foundation_is_Server) AndAlso (.Is_ADLDS_update And Not ADLDS_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_VPC.Checked Or Foundation_is_Server) AndAlso (.Is_VPC_update And Not VPC_is_installed And Not DoNotIgnoreAny) Then
                        ' On servers the VPC box is bypassed and VPC_is_installed was forced
                        ' False, so a server ignores every VPC entry unless 'do not ignore any' is
                        ' set.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_WIF.Checked Or FoundationTypeInp = W2008R2CORE) AndAlso (.Is_WIF_update And Not WIF_is_installed And Not DoNotIgnoreAny) Then
                        ' W2008R2CORE bypasses the WIF box in the same way, with WIF_is_installed
                        ' forced False for that edition.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_WUA.Checked Or Foundation_is_Embedded) AndAlso (.Is_WUA_update And Not WUA_is_installed And Not DoNotIgnoreAny) Then
                        ' Embedded foundations bypass the WUA box in the same way.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_SystemReadiness.Checked AndAlso (.Is_Other_Addition_name = SystemReadiness And Not SystemReadiness_is_installed And Not DoNotIgnoreAny) Then
                        ' The Other-addition names are compared as whole strings, against the same
                        ' constants that Cal_counters uses for its name slots.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_WinHelp.Checked AndAlso (.Is_Other_Addition_name = WinHelp And Not WinHelp_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_Fmapi.Checked AndAlso (.Is_Other_Addition_name = Fmapi And Not Fmapi_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_MSAgent.Checked AndAlso (.Is_Other_Addition_name = MSAgent And Not MSAgent_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_NTBackup.Checked AndAlso (.Is_Other_Addition_name = NTBackup And Not NTBackup_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_BrowserChoice.Checked AndAlso (.Is_Other_Addition_name = BrowserChoice And Not BrowserChoice_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_AMDCoreParking.Checked AndAlso (.Is_Other_Addition_name = AMDCoreParking And Not AMDCoreParking_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_WindowsActivation.Checked AndAlso (.Is_Other_Addition_name = WindowsActivation And Not WindowsActivation_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_WinMan.Checked AndAlso (.Is_Other_Addition_name = WinMan And Not WinMan_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_ClientBPA.Checked And Foundation_is_Client) AndAlso (.Is_BPA_update And Not ClientBPA_is_installed And Not DoNotIgnoreAny) Then
                        ' Client BPA is judged only on clients and server BPA only on servers, so
                        ' a BPA entry meets at most one of the two tests.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_ADFS.Checked AndAlso (.Is_ADFS_update And Not ADFS_is_installed And Not DoNotIgnoreAny) Then
                        ' ADFS and MediaServer carry no platform condition here. Their flags were
                        ' set only on the editions named in the marking loops.
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf Not getop1.Check_for_MediaServer.Checked AndAlso (.Is_MediaServer_update And Not MediaServer_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If
                    ElseIf (Not getop1.Check_for_ServerBPA.Checked And Foundation_is_Server) AndAlso (.Is_BPA_update And Not ServerBPA_is_installed And Not DoNotIgnoreAny) Then
                        If Aus2 = 0 Then
                            ii = ii + 1
                        End If

                    ElseIf Aus2 <= 0 AndAlso .KB > 0 Then
                        'OldUpdatesThatApply are not added
                        For a1 = 1 To NumberOfOldUpdates
                            ' Reference entries on the old-updates list are never appended. The
                            ' jump goes to the label just before Next js and leaves NumMissing
                            ' unchanged. The KB > 0 test keeps zero and negated KBs out of this
                            ' branch.
                            If .KB = OldUpdatesThatApply(a1) Then
                                GoTo Skip_uninstallpackages
                            End If
                        Next

                        ' Several reference entries can share this KB, name and type. The search
                        ' runs again from js to collect the whole group.
                        Ana = FindFirst(.KB, .Name, "nocheck", ReleaseTypeSearch, Ref, js, y, Aus, Aus2)
                        ' A single hit is Ref(js) itself, because the search starts at js.
                        If Aus2 = 1 Then
                            b = js
                        Else
                            b = 0
                            ' Among entries with the same Name the highest version wins. Ref(js)
                            ' lies inside Ana..Aus and has that Name, so b never stays 0.
                            For u = Ana To Aus
                                If Ref(u).Name = .Name Then
                                    If b = 0 Then
                                        b = u
                                    ElseIf CompVersion(Ref(u).Version, Ref(b).Version) = 1 Then
                                        b = u
                                    End If
                                End If
                            Next
                            ' Setting the For variable to the end of the group makes the next pass
                            ' start after it, so one group adds at most one package.
                            js = Aus
                        End If
                        ' The forms show the input line count as x - NumMissing, so appended
                        ' entries are not counted as input.
                        NumMissing = NumMissing + 1
                        ' Pack has slots 0 to 10000. Each missing reference package is appended at
                        ' the end.
                        x = x + 1
                        ' The copy then has its input fields reset, with no state and no install
                        ' time. Is_added_from_Ref marks it for the removal passes and the
                        ' counters.
                        Pack(x) = Ref(b)
                        Pack(x).State = ""
                        Pack(x).Is_added_from_Ref = True
                        Pack(x).InstallTime = ""
                        Pack(x).StatusOfPack = "ADD"
                        Pack(x).StatusInfoOfPack = "Update is missing! "
                        ' This path is taken for superseded or pending entries only when 'do not
                        ' ignore any' is set, since the chain above ignores them otherwise.
                        If (.State = "Superseded" Or .State = "Uninstall Pending") And DoNotIgnoreAny Then
                            Pack(x).StatusOfPack = "OK/IGNORE"
                            Pack(x).StatusInfoOfPack = "The package is copied from the reference because you checked 'do not ignore any' and /irrelevant. "
                        End If

                        Select Case .KB

                            ' 2416007 and 2484031 are treated as alternatives. A missing one
                            ' becomes IGNORE when the other is installed or its install is
                            ' pending.
                            Case 2416007
                                ' Reset for every entry, because the scan below sets it only on a
                                ' match. The scan covers Pack from 1 to x, including the entry
                                ' just appended, whose empty state cannot match.
                                Installed2484031 = False
                                For u = 1 To x
                                    If Pack(u).KB = 2484031 AndAlso (Pack(u).State = "Installed" Or Pack(u).State = "Install Pending") Then
                                        Installed2484031 = True
                                        Exit For
                                    End If
                                Next
                                If Installed2484031 Then
                                    Pack(x).StatusOfPack = "IGNORE"
                                    Pack(x).StatusInfoOfPack = "Update is missing! Nevertheless, you have installed 2484031. You can install ether 2416007 or 2484031! "
                                End If
                            Case 2484031
                                ' Same check in the opposite direction.
                                Installed2416007 = False
                                For u = 1 To x
                                    If Pack(u).KB = 2416007 AndAlso (Pack(u).State = "Installed" Or Pack(u).State = "Install Pending") Then
                                        Installed2416007 = True
                                        Exit For
                                    End If
                                Next
                                If Installed2416007 Then
                                    Pack(x).StatusOfPack = "IGNORE"
                                    Pack(x).StatusInfoOfPack = "Update is missing! Nevertheless, you have installed 2416007. You can install ether 2416007 or 2484031! "
                                End If

                            ' 976932, and 982861 with a language, reach this point only when 'do
                            ' not ignore any' is set, because the chain above catches them
                            ' otherwise. They are listed as OK/IGNORE instead of ADD.
                            Case 976932, 982861
                                Pack(x).StatusOfPack = "OK/IGNORE"
                                Pack(x).StatusInfoOfPack = "This package is missing and added to the list because you checked 'do not ignore any'. "

                            ' On servers a missing 958559 is listed as OK with a note, so the
                            ' copier does not take it.
                            Case 958559
                                If Foundation_is_Server Then
                                    Pack(x).StatusOfPack = "OK"
                                    Pack(x).StatusInfoOfPack = "Virtual PC Update is missing. You cannot use it on Servers! Use Hyper-V! "
                                End If

                            Case 2506143
                                If WinMan_is_installed Then
                                    ' The new 2506143 waits as ADDLATER while the old copy is
                                    ' installed, matching the REMOVE set for that copy during
                                    ' classification.
                                    Pack(x).StatusOfPack = "ADDLATER"
                                    Pack(x).StatusInfoOfPack = "You must uninstall the existing version before you can add this version! "
                                Else
                                    Pack(x).StatusOfPack = "ADD/EXCLUSIVE"
                                    Pack(x).StatusInfoOfPack = "Update is missing! Install KB2506143 exclusively! (Not integratable into Offline image!) "
                                End If

                            Case 947821
                                ' ADDLATER entries are not collected into the copier list, so
                                ' 947821 is only reported.
                                Pack(x).StatusOfPack = "ADDLATER"
                                Pack(x).StatusInfoOfPack = "This Update will always be shown as missing! Do not integrate it into Offline image. You must RUN it online! "

                            Case 2603229
                                Pack(x).StatusOfPack = "ADD"
                                Pack(x).StatusInfoOfPack = "Update is missing! Do not integrate it into an offline image. You must install it online! "

                            ' Without LP_en.cab in the input these two are deferred to ADDLATER.
                            Case 974150, 974674
                                ' These two packages stay ADD only when LP_en.cab was found in the
                                ' input.
                                If Not WithLP_en_cab Then
                                    Pack(x).StatusOfPack = "ADDLATER"
                                    Pack(x).StatusInfoOfPack = "Update is missing. You cannot add it, unless the English Language Pack 'LP_en.cab' is present ##!!during!!## the time of installation! "
                                End If
                            ' 2615701 is deferred to ADDLATER unless 2619234 is installed or its
                            ' install is pending, as the messages require.
                            Case 2615701
                                ' Like the alternatives above, this scans all of Pack for an
                                ' installed or pending 2619234.
                                Installed2619234 = False
                                For u = 1 To x
                                    If Pack(u).KB = 2619234 AndAlso (Pack(u).State = "Installed" Or Pack(u).State = "Install Pending") Then
                                        Installed2619234 = True
                                        Exit For
                                    End If
                                Next
                                If Not Installed2619234 Then
                                    Pack(x).StatusOfPack = "ADDLATER"
                                    Pack(x).StatusInfoOfPack = "Update is missing. You must install 2619234 before 2615701; else you will NOT be able to logon in windows again! "
                                Else
                                    Pack(x).StatusOfPack = "ADD"
                                    Pack(x).StatusInfoOfPack = "Update is missing! Do not uninstall 2619234 after installation of 2615701; else you will NOT be able to logon in windows again! "
                                End If

                            Case 2533552
                                Pack(x).StatusOfPack = "ADD/EXCLUSIVE"
                                Pack(x).StatusInfoOfPack = "Update is missing! Install KB2533552 exclusively! (Not integratable into Offline image!) "

                        End Select

                        ' Pack is sorted again after each append, so the next FindFirst on Pack
                        ' sees the new entry in KB order.
                        SortPack(x, Pack)
                    End If
                End With
' Target for reference entries that must not be appended; the loop simply continues with the next
' js.
Skip_uninstallpackages:
            Next js

            ' getop2 is placed beside getop1, which sits in the top-left corner, at X = min(width
            ' - 20, screen - width - 20). For example, a 600-pixel form on a 1920-pixel screen
            ' gives 580. If getop2 would run off the bottom it is centred vertically, e.g. a
            ' 1080-pixel screen and a 700-pixel form give 180.
            TimerStart = getop1.Location
            ' getop1 is hidden, moved to the top-left corner and laid out manually, so that getop2
            ' can be placed beside it.
            getop1.Visible = False
            getop1.StartPosition = FormStartPosition.Manual
            getop1.Left = 0
            getop1.Top = 0
            getop2.StartPosition = FormStartPosition.Manual
            ' A form wider than the screen minus 20 pixels starts at X = 0.
            If Screen.PrimaryScreen.Bounds.Width - getop1.Size.Width - 20 < 0 Then
                TimerStart.X = 0
            Else
                ' Example: a 1000-pixel form on a 1024-pixel screen gives min(980, 4) = 4.
                TimerStart.X = Math.Min(getop1.Size.Width - 20, Screen.PrimaryScreen.Bounds.Width - getop1.Size.Width - 20)
            End If
            If TimerStart.Y + getop1.Size.Height + 20 > Screen.PrimaryScreen.Bounds.Height Then
                TimerStart.Y = CInt(Math.Max(Screen.PrimaryScreen.Bounds.Height / 2 - (getop1.Size.Height + 20) / 2, 0))
            End If
            ' getop2 takes the position worked out above. Its Y is still getop1's old top unless
            ' it had to be centred.
            getop2.Location = TimerStart

            ' ShowOptions is set False and then True before it is read, so the three option boxes
            ' below are shown.
            ShowOptions = False

            'Overview 2
            getop2.DataLines.Text = CStr(x - NumMissing)
            getop2.DataLinesRef.Text = CStr(y - Anz_Foundation_ref_Addition) & " + " & CStr(Anz_Foundation_ref_Addition) & " - " & CStr(ii)
            getop2.MissingPackages.Text = CStr(NumMissing)
            getop2.ProgressBar1.Visible = False
            ' The bar now runs over Pack, which includes the appended entries.
            getop2.ProgressBar1.Maximum = x
            getop2.ProgressBar1.Minimum = 0
            getop2.ProgressBar1.Value = 0
            getop2.ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)

            ShowOptions = True
            getop2.CheckBox_superseded.Visible = ShowOptions
            getop2.CheckBox_BF.Visible = ShowOptions
            getop2.Check_GDR_LDR.Visible = ShowOptions

            getop2.CANCEL_Button.Enabled = True
            getop2.CANCEL_Button.Visible = True
            getop2.OK_Button.Enabled = True
            getop2.OK_Button.Visible = True
            getop2.Outputfilename.Visible = True

            ' A form that is already visible cannot be shown with ShowDialog, so it is hidden
            ' first.
            getop2.Visible = False

            If getop2.Label14.Visible Then
                getop2.Timer1.Start()
            End If

            If RTM_FILES_FOUND Then
                getop2.Timer2.Start()
            End If

            TextPos = Nothing
            TextPos = getop1.IE8_TEXT.Location
            ' The IE8 text moves up 8 pixels per 600 pixels of form height, e.g. 12 pixels for a
            ' 900-pixel form.
            TextPos.Y = CInt(TextPos.Y - 8 * getop1.Size.Height / 600)
            getop1.IE8_TEXT.Location = TextPos
            If Not IE9_is_installed Or FoundationTypeInp = W2008R2CORE Then getop1.IE9_TEXT.ForeColor = Color.Red
            getop1.IE9_TEXT.Visible = True
            ' getop1 shows the same missing count as getop2 before both forms are filled by the
            ' counters.
            getop1.MissingPackages.Text = getop2.MissingPackages.Text
            ' The first full count after the append. The slot totals decide below which options
            ' start unchecked.
            Call Cal_counters(getop1, getop2, Pack, x)
            getop2.UseWaitCursor = False

            ' An option whose counter is zero is unchecked, so nothing is removed for a category
            ' that has no packages.
            If Counters_in(1) = 0 Then
                ' Slot 1 counts the LDR packages of the input. With none, the LDR box is cleared
                ' and the GDR-with-LDR option is greyed out.
                getop2.CheckBox_BF.Checked = False
                getop2.Check_GDR_LDR.Enabled = False
            ElseIf Counters_in(1) > Counters_in(38) + 10 Then
                ' Slot 38 counts the LDR pairs found by the race count. With 25 LDR packages and
                ' 12 pairs, 25 > 22, so the GDR-with-LDR check starts checked.
                getop2.Check_GDR_LDR.Checked = True
            End If

            If Counters_in(37) = 0 Then
                ' Slot 37 counts the packages on the GDR and LDR keep lists.
                getop2.CheckBox_GDR_LDR_to_keep.Checked = False
            End If
            If Counters_in(26) = 0 Then
                ' Slot 26 is IIS in Cal_counters. The next boxes use the same mapping: 27 MSMQ, 28
                ' NFS, 30 SNMP, 31 SUA, 33 Group Policy, 32 WMP, 21 Cluster and 34 VM driver. Only
                ' the in counter is tested, so a category made up only of appended packages is
                ' unchecked too.
                getop2.USE_IIS.Checked = False
            End If
            If Counters_in(27) = 0 Then
                getop2.USE_MSMQ.Checked = False
            End If
            If Counters_in(28) = 0 Then
                getop2.USE_NFS.Checked = False
            End If
            If Counters_in(30) = 0 Then
                getop2.USE_SNMP.Checked = False
            End If
            If Counters_in(31) = 0 Then
                getop2.USE_SUA.Checked = False
            End If
            If Counters_in(33) = 0 Then
                getop2.USE_GroupP.Checked = False
            End If
            If Counters_in(32) = 0 Then
                getop2.USE_WMP.Checked = False
            End If
            If Counters_in(21) = 0 Then
                getop2.USE_Cluster.Checked = False
            End If
            ' HyperV stays checked while either of its two counters is non-zero.
            If Counters_in(25) = 0 And Counters_in(29) = 0 Then
                ' Slot 25 is Hyper-V and slot 29 is RemoteFX.
                getop2.USE_HyperV.Checked = False
            End If
            If Counters_in(29) = 0 Then
                getop2.USE_remoteFX.Checked = False
            End If
            If Counters_in(34) = 0 Then
                getop2.USE_VMdriver.Checked = False
            End If

            getop1.UseWaitCursor = False
            getop1.Visible = False
            ' Without the control box, getop1's title bar offers no close button while the form
            ' serves as a display.
            getop1.ControlBox = False
            getop2.Action_Text.Visible = False
            getop2.Outputfilename.Visible = False
            ' The user chooses here which categories to keep, and every removal pass below reads
            ' these boxes.
            getop2.ShowDialog()

            If Not JaClicked Then
                GoTo Programmende
            End If
            getop2.Action_Text.Text = "Remove ignored packages"
            getop2.Action_Text.Visible = True
            getop2.Outputfilename.Visible = True
            getop2.UseWaitCursor = True

            getop2.ShowTotal.Visible = False

            If getop2.Label14.Visible Then
                getop2.Timer1.Stop()
                getop2.Num_of_Bad_Found.Visible = True
            End If

            If RTM_FILES_FOUND Then
                getop2.Timer2.Stop()
                getop2.spsuperseded_NOT_RUN.Visible = True
            End If
            ' Shown modeless to display the progress of the removal passes.
            getop2.Show()

            'entfernen der vom User ausgelassenen LDR Updates
            If Not getop2.CheckBox_BF.Checked Then
                ' Achtung names the category in the notes of forced removals, e.g. 'BF packages
                ' are ignored.'
                Achtung = "BF"
                getop2.Outputfilename.Text = "LDR packages"
                ' js starts at 0 because the loop increments it before use.
                js = 0
                ' This removes an entry by swapping in the last one: the last package overwrites
                ' the current slot and the list shrinks by one. The inner loop tests the slot
                ' again because the moved package may match too. Order is lost, which is why
                ' SortPack follows. The blocks below for the other categories work the same way.
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        ' Example: x = 5 with matching entries in slots 2 and 5. At js = 2 the
                        ' entry from slot 5 moves in and x becomes 4. That entry matches too, so
                        ' the entry from slot 4 moves in and x becomes 3. That one does not match,
                        ' so the scan moves on.
                        Do While js <= x AndAlso .LDR_Pack And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            ' Only appended entries are dropped here. NumMissing falls by one and
                            ' ii rises by one, moving each entry from the missing count to the
                            ' ignored count.
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)

                ' Installed packages of the category stay in the list but are forced to
                ' REMOVE/FORCED, which the remover then collects.
                For js = 1 To x
                    With Pack(js)
                        ' Installed packages of a category the user turned off are forced to
                        ' REMOVE/FORCED. The status test stops a package that belongs to several
                        ' such categories from getting the note twice.
                        If .LDR_Pack And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                ' Counting again after each pass keeps the forms in step with the shortened list.
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' Enabled is also required, so a category whose option was greyed out is left
            ' untouched.
            If Not getop2.USE_IIS.Checked And getop2.USE_IIS.Enabled Then
                ' The remaining passes repeat the LDR pass for one category each. They differ only
                ' in the flag tested, in Achtung and, for some, in an extra platform condition.
                Achtung = "IIS"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_IIS_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_IIS_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_MSMQ.Checked And getop2.USE_MSMQ.Enabled Then
                ' MSMQ packages were never marked on W2008R2CORE, so this pass finds nothing
                ' there.
                Achtung = "MSMQ"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_MSMQ_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_MSMQ_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_SNMP.Checked And getop2.USE_SNMP.Enabled Then
                Achtung = "SNMP"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_SNMP_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_SNMP_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_SUA.Checked And getop2.USE_SUA.Enabled Then
                Achtung = "SUA"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_SUA_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_SUA_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_WMP.Checked And getop2.USE_WMP.Enabled Then
                ' The WMP pass finds packages only on editions that set
                ' Foundation_is_WMP_Possible.
                Achtung = "wmp"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_wmp_Network_sharing_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_wmp_Network_sharing_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_GroupP.Checked And getop2.USE_GroupP.Enabled Then
                Achtung = "GroupPolicy"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_GroupP_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_GroupP_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' The Hyper-V pass also requires Foundation_is_Domain_Controller_Possible, the same
            ' flag that gated Hyper-V marking.
            If Not getop2.USE_HyperV.Checked And getop2.USE_HyperV.Enabled And Foundation_is_Domain_Controller_Possible Then
                Achtung = "HyperV"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_HyperV_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_HyperV_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' The RemoteFX pass runs only on the full W2008R2 edition, the only one whose packages
            ' were marked.
            If Not getop2.USE_remoteFX.Checked And getop2.USE_remoteFX.Enabled And FoundationTypeInp = W2008R2 Then
                Achtung = "remoteFX"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_RemoteFx_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_RemoteFx_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            If Not getop2.USE_VMdriver.Checked And getop2.USE_VMdriver.Enabled Then
                ' VM driver packages carry their flag only on editions without a domain controller
                ' and without VPC installed, as marked above.
                Achtung = "VMdriver"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_VMdriver_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_VMdriver_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' The cluster pass runs only on the two W2008R2 editions, the only ones whose packages
            ' were marked.
            If (FoundationTypeInp = W2008R2 Or FoundationTypeInp = W2008R2CORE) AndAlso (Not getop2.USE_Cluster.Checked And getop2.USE_Cluster.Enabled) Then
                Achtung = "cluster"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_Cluster_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_Cluster_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' NFS has no platform condition, like its marking.
            If Not getop2.USE_NFS.Checked And getop2.USE_NFS.Enabled Then
                Achtung = "NFS"
                getop2.Outputfilename.Text = Achtung & "packages"
                js = 0
                Do While js < x
                    js = js + 1
                    With Pack(js)
                        Do While js <= x AndAlso .Is_NFS_update And .Is_added_from_Ref
                            Pack(js) = Pack(x)
                            x = x - 1
                            NumMissing = NumMissing - 1
                            ii = ii + 1
                        Loop
                    End With
                Loop
                SortPack(x, Pack)
                For js = 1 To x
                    With Pack(js)
                        If .Is_NFS_update And Not .Is_added_from_Ref And Not .StatusOfPack = "REMOVE/FORCED" Then
                            .StatusInfoOfPack += Achtung & " packages are ignored. " &
                                "The BRITENIX-State was changed from " &
                                .StatusOfPack & "! "
                            .StatusOfPack = "REMOVE/FORCED"
                        End If
                    End With
                Next
                Call Cal_counters(getop1, getop2, Pack, x)
            End If

            ' All options are locked now, because the removal steps above have already run.
            getop2.Check_GDR_LDR.Enabled = False
            ' From here on the options only display the choices already applied.
            getop2.CheckBox_GDR_LDR_to_keep.Enabled = False

            getop2.USE_IIS.Enabled = False
            getop2.USE_MSMQ.Enabled = False
            getop2.USE_NFS.Enabled = False
            getop2.USE_SNMP.Enabled = False
            getop2.USE_SUA.Enabled = False
            getop2.USE_GroupP.Enabled = False
            getop2.USE_WMP.Enabled = False
            getop2.USE_Embedded.Enabled = False
            getop2.USE_Driver.Enabled = False
            getop2.USE_NoCat.Enabled = False
            getop2.USE_Cluster.Enabled = False
            getop2.USE_HyperV.Enabled = False
            getop2.USE_remoteFX.Enabled = False
            getop2.USE_VMdriver.Enabled = False

            ' With the superseded check on, the form shows the superseded counter in place of the
            ' file name.
            If Check_for_superseded Then
                getop2.Action_Text.Text = "Checking for superseded updates in InputFile"
                getop2.Outputfilename.Visible = False
                getop2.Superseded_Text.Visible = True
                getop2.Superseded_NUM.Visible = True
            End If

            getop2.CANCEL_Button.Enabled = False
            getop2.CANCEL_Button.Visible = False
            getop2.OK_Button.Enabled = False
            getop2.OK_Button.Visible = False
            ' Update repaints the form before the long pass, since no message loop runs while it
            ' works.
            getop2.Update()

            js = js
            FirstUpdate = 1
            ' The final status pass adds the keep suffixes, turns superseded IGNORE entries into
            ' REMOVE and marks superseded packages.
            For js = 1 To x
                If js >= getop2.ProgressBar1.Value + getop2.ProgressBar1.Step Or js = 1 Or js = x Then
                    getop2.ProgressBar1.Value = js
                    getop2.Update()
                End If
                With Pack(js)
                    ' The /GDR or /LDR suffix is added only when the keep option is checked. The
                    ' keep note is added in both cases.
                    If (.StatusOfPack = "OK" Or .StatusOfPack = "ADD") AndAlso .is_GDR_LDR_to_KEEP Then
                        If Not .LDR_Pack Then
                            If getop2.CheckBox_GDR_LDR_to_keep.Checked Then
                                .StatusOfPack += "/GDR"
                            End If
                            .StatusInfoOfPack += "KEEP this GDR update to avoid Windows message 'new updates are available'! "
                        Else
                            If getop2.CheckBox_GDR_LDR_to_keep.Checked Then
                                .StatusOfPack += "/LDR"
                            End If
                            .StatusInfoOfPack += "KEEP this LDR update to avoid Windows message 'new updates are available'! "
                        End If
                    End If

                    ' Plain IGNORE entries whose state is Superseded or Uninstall Pending become
                    ' REMOVE here, so they end up in the removal list.
                    If .StatusOfPack = "IGNORE" And (.State = "Superseded" Or .State = "Uninstall Pending") Then
                        .StatusOfPack = "REMOVE"
                    End If

                    ' This walks two lists side by side. Pack and the Superseded list are both in
                    ' ascending KB order, and FirstUpdate carries the position forward so each
                    ' package resumes where the previous one stopped. FirstUpdate was reset to 1
                    ' just before the outer loop.
                    For ab = FirstUpdate To AnzSuperseded
                        ' Example: Superseded Nrs 100, 200 and 300, with packages of KB 150 then
                        ' 200. For 150, Nr 100 is smaller so FirstUpdate = 1, then Nr 200 is
                        ' larger and the scan stops. For 200 the scan resumes at 1 and matches at
                        ' 2.
                        SupNr = Superseded(ab).Nr

                        Select Case SupNr
                            Case .KB
                                ' Keeping the match position lets the next package with the same
                                ' KB, such as another language, hit the same entry at once.
                                FirstUpdate = ab
                                .Is_Superseded = True
                                .SupersedingUpdates = Superseded(ab).Newest
                                ' Going by the texts set below, NewestInstalled is 1 when all superseding
                                ' updates are installed, 0 when only some are, and -1 when none
                                ' are.
                                NewestInstalled = test_if_all_newest_updates_are_installed(Pack, x, Superseded(ab).Newest, .MissingSupersedingUpdates)
                                ' Statuses not listed below, such as REMOVE/FORCED, KEEP, BAD,
                                ' REMOVELATER, ADDLATER and OK/IGNORE, keep their status and note.
                                ' The package is still marked as superseded.
                                Select Case .StatusOfPack

                                    Case "OK", "IGNORE", "REMOVE", "REMOVE/ADD"

                                        ' With the superseded check on, the status itself changes.
                                        ' All superseding updates installed gives REMOVE, and any
                                        ' other result gives REMOVELATER.
                                        If Check_for_superseded Then
                                            .StatusInfoOfPack += "This update is superseded. "
                                            Select Case NewestInstalled
                                                Case 1
                                                    .StatusInfoOfPack += "You can REMOVE it! All of the superseding updates are installed. "
                                                    .StatusOfPack = "REMOVE"
                                                Case 0
                                                    .StatusInfoOfPack += "You can REMOVE it! Nevertheless, some superseding updates are NOT installed. "
                                                    .StatusOfPack = "REMOVELATER"
                                                Case -1
                                                    .StatusInfoOfPack += "You can REMOVE it, nevertheless, NONE of the superseding updates are installed. "
                                                    .StatusOfPack = "REMOVELATER"
                                            End Select
                                        Else
                                            ' The substring "ou can REMOVE it" matches both "You
                                            ' can REMOVE it" and "you can REMOVE it" in earlier
                                            ' notes.
                                            If Not .StatusInfoOfPack.Contains("ou can REMOVE it") Then
                                                ' Without the check only the note changes. Its
                                                ' wording depends on whether an earlier note already
                                                ' said the package can be removed.
                                                .StatusInfoOfPack += "Nevertheless, this update is superseded. "
                                            Else
                                                .StatusInfoOfPack += "This update is superseded. "
                                            End If
                                            Select Case NewestInstalled
                                                Case 1
                                                    .StatusInfoOfPack += "All of the superseding updates are installed. "
                                                Case 0
                                                    .StatusInfoOfPack += "Some of the superseding updates are NOT installed. "
                                                Case -1
                                                    .StatusInfoOfPack += "NONE of the superseding updates are installed. "
                                            End Select
                                        End If

                                    Case "ADD"

                                        ' A superseded package that would only be added becomes
                                        ' OK/ADD. When Check_for_superseded is set, these rows are
                                        ' dropped from the list further down.
                                        .StatusOfPack = "OK/ADD"
                                        ' With the check on, the note is replaced instead of
                                        ' extended.
                                        If Check_for_superseded Then
                                            .StatusInfoOfPack = "This update is not present and it is superseded. "
                                        Else
                                            .StatusInfoOfPack += "Nevertheless, this update is superseded. "
                                        End If
                                        Select Case NewestInstalled
                                            Case 1
                                                .StatusInfoOfPack += "All of the superseding updates are installed. "
                                            Case 0
                                                .StatusInfoOfPack += "Some of the superseding updates are NOT installed. "
                                            Case -1
                                                .StatusInfoOfPack += "NONE of the superseding updates are installed. "
                                        End Select

                                    ' Packages carrying a keep suffix only get a note; their
                                    ' status is left alone.
                                    Case "OK/LDR", "OK/GDR", "ADD/GDR", "ADD/LDR"

                                        .StatusInfoOfPack += "Nevertheless, this update is superseded. "
                                        Select Case NewestInstalled
                                            Case 1
                                                .StatusInfoOfPack += "All of the superseding updates are installed. "
                                            Case 0
                                                .StatusInfoOfPack += "Some of the superseding updates are NOT installed. "
                                            Case -1
                                                .StatusInfoOfPack += "NONE of the superseding updates are installed. "
                                        End Select

                                    Case "unknown"
                                        'Nothing is changed because we can not guess

                                End Select
                                ' One match per package is enough, and FirstUpdate keeps the
                                ' position for the next package.
                                Exit For

                            ' A larger Nr means this KB is not in the list, since both lists are
                            ' ascending.
                            Case Is > .KB
                                Exit For
                            Case Is < .KB
                                FirstUpdate = ab
                        End Select
                    Next
                End With
            Next
            ' The counts are refreshed after the status pass; x has not changed since the last
            ' removal pass.
            getop2.DataLines.Text = CStr(x - NumMissing)
            getop2.DataLinesRef.Text = CStr(y - Anz_Foundation_ref_Addition) & " + " & CStr(Anz_Foundation_ref_Addition) & " - " & CStr(ii)
            getop2.MissingPackages.Text = CStr(NumMissing)

            'Find superseded updates among the new additions
            If Not Check_for_superseded Then GoTo No_Check_superseded_NOADD

            ' This stage runs only with the superseded check on. Otherwise the jump above lands at
            ' No_Check_superseded_NOADD.
            getop2.Action_Text.Text = "Checking for superseded updates added from Reference"
            getop2.ProgressBar1.Visible = True

            getop2.ProgressBar1.Maximum = x
            getop2.ProgressBar1.Minimum = 0
            getop2.ProgressBar1.Value = 0
            getop2.ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)
            ' Counted before the OK/ADD rows are dropped, so the forms first show them.
            Call Cal_counters(getop1, getop2, Pack, x)
            getop2.Update()
            ' js starts at 0 because the loop increments it first.
            js = 0
            Do While js < x
                js = js + 1
                If js >= getop2.ProgressBar1.Value + getop2.ProgressBar1.Step Or js = 1 Or js = x Then
                    getop2.ProgressBar1.Value = js
                    getop2.Update()
                End If
                'Remove all superseded packages that would have been added
                With Pack(js)
                    ' This is the same swap removal, but NumMissing shrinks too and the bar's
                    ' range follows x. Once js is past the new end there is nothing left to move
                    ' in, so the loop stops.
                    Do While .StatusOfPack = "OK/ADD"
                        NumMissing = NumMissing - 1
                        x = x - 1
                        ' The bar's range and step follow the shrinking x, e.g. x = 400 gives a
                        ' step of 8.
                        getop2.ProgressBar1.Maximum = x
                        getop2.ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)

                        ' Example: x = 10 and slot 10 holds OK/ADD. x drops to 9, js is now past
                        ' the end, and the loop stops, leaving slot 10 outside the list.
                        If js > x Then
                            Exit Do
                        End If

                        ' x was already lowered, so x + 1 is the old last slot.
                        Pack(js) = Pack(x + 1)
                    Loop
                End With
            Loop
            ' Counts again after the OK/ADD rows were dropped.
            Call Cal_counters(getop1, getop2, Pack, x)
            getop2.Update()

' Both paths meet here. The OK/ADD rows were dropped only when the superseded check was on.
No_Check_superseded_NOADD:

            ' The swap removals broke KB order, and the GDR/LDR pair tests below compare each
            ' entry with the next one, which needs that order.
            SortPack(x, Pack)

            ' Each call handles one optional component that is not installed. It passes the
            ' component's name, whether its box was checked, and the list with its length. IE8 is
            ' handled only when IE9 is installed, and IE9 always with False.
            If IE9_is_installed Then Call Check_XX_State("IE8", getop1.Check_for_IE8.Checked, Pack, x, getop2, getop1)
            If Not IE9_is_installed Then Call Check_XX_State("IE9", False, Pack, x, getop2, getop1)
            ' RSAT and AD LDS are handled only on clients. ADFS, MediaServer and server BPA are
            ' handled only on servers.
            If Not RSAT_is_installed And Foundation_is_Client Then Call Check_XX_State("RSAT", getop1.Check_for_RSAT.Checked, Pack, x, getop2, getop1)
            If Not ADLDS_is_installed And Foundation_is_Client Then Call Check_XX_State("ADLDS", getop1.Check_for_ADLDS.Checked, Pack, x, getop2, getop1)
            If Not VPC_is_installed Then Call Check_XX_State("VPC", getop1.Check_for_VPC.Checked, Pack, x, getop2, getop1)
            If Not WIF_is_installed Then Call Check_XX_State("WIF", getop1.Check_for_WIF.Checked, Pack, x, getop2, getop1)
            If Not WUA_is_installed Then Call Check_XX_State("WUA", getop1.Check_for_WUA.Checked, Pack, x, getop2, getop1)
            If Not ADFS_is_installed And Foundation_is_Server Then Call Check_XX_State("ADFS 2.0", getop1.Check_for_ADFS.Checked, Pack, x, getop2, getop1)
            If Not MediaServer_is_installed And Foundation_is_Server Then Call Check_XX_State("MediaServer", getop1.Check_for_MediaServer.Checked, Pack, x, getop2, getop1)
            If Not ServerBPA_is_installed And Foundation_is_Server Then Call Check_XX_State(ServerBPA, getop1.Check_for_ServerBPA.Checked, Pack, x, getop2, getop1)
            If Not SystemReadiness_is_installed Then Call Check_XX_State(SystemReadiness, getop1.Check_for_SystemReadiness.Checked, Pack, x, getop2, getop1)
            If Not WinHelp_is_installed Then Call Check_XX_State(WinHelp, getop1.Check_for_WinHelp.Checked, Pack, x, getop2, getop1)
            If Not Fmapi_is_installed Then Call Check_XX_State(Fmapi, getop1.Check_for_Fmapi.Checked, Pack, x, getop2, getop1)
            If Not MSAgent_is_installed Then Call Check_XX_State(MSAgent, getop1.Check_for_MSAgent.Checked, Pack, x, getop2, getop1)
            If Not NTBackup_is_installed Then Call Check_XX_State(NTBackup, getop1.Check_for_NTBackup.Checked, Pack, x, getop2, getop1)
            If Not BrowserChoice_is_installed Then Call Check_XX_State(BrowserChoice, getop1.Check_for_BrowserChoice.Checked, Pack, x, getop2, getop1)
            If Not AMDCoreParking_is_installed Then Call Check_XX_State(AMDCoreParking, getop1.Check_for_AMDCoreParking.Checked, Pack, x, getop2, getop1)
            If Not WindowsActivation_is_installed Then Call Check_XX_State(WindowsActivation, getop1.Check_for_WindowsActivation.Checked, Pack, x, getop2, getop1)

            'Client-BPA ist für ALLE Versionen gleich (auch WS2008R2), daher kann diese Abfrage nur für die Clients selbst vorkommen
            If Not ClientBPA_is_installed And Not Foundation_is_Server Then Call Check_XX_State(ClientBPA, getop1.Check_for_ClientBPA.Checked, Pack, x, getop2, getop1)

            If Not WinMan_is_installed Then Call Check_XX_State(WinMan, getop1.Check_for_WinMan.Checked, Pack, x, getop2, getop1)
            ' Builds the type column. Every set category flag adds its name and a comma, e.g. IIS
            ' and MSMQ give 'IIS, MSMQ, ', which is trimmed below to 'IIS, MSMQ'. It appends to
            ' whatever BRITENIX_TYP already holds.
            For js = 1 To x
                With Pack(js)
                    If .Is_ADFS_update Then .BRITENIX_TYP += "ADFS, "

                    ' ADLDS and RSAT are listed only on clients, Embedded only on embedded
                    ' foundations and remoteFX only on servers, matching the platforms on which
                    ' those flags count.
                    If Foundation_is_Client AndAlso .Is_ADLDS_update Then .BRITENIX_TYP += "ADLDS, "

                    If .Is_BPA_update Then
                        .BRITENIX_TYP += "BPA, "
                        ' The BPA name is added to the note only when the note does not mention it
                        ' yet.
                        If Not .StatusInfoOfPack.Contains(.Is_BPA_Name) Then .StatusInfoOfPack += "This is a package for " + .Is_BPA_Name + ". "
                    End If

                    If .Is_Cluster_update Then .BRITENIX_TYP += "Cluster, "

                    If .Is_Driver_update Then .BRITENIX_TYP += "Driver, "

                    If Foundation_is_Embedded AndAlso .Is_Embedded_update Then .BRITENIX_TYP += "Embedded, "

                    If .Is_HyperV_update Then .BRITENIX_TYP += "HyperV, "
                    If .Is_IE8_update Then .BRITENIX_TYP += "IE8, "
                    If .Is_IE9_update Then .BRITENIX_TYP += "IE9, "
                    If .Is_IIS_update Then .BRITENIX_TYP += "IIS, "
                    If .Is_MediaServer_update Then .BRITENIX_TYP += "MediaServer, "
                    If .Is_MSMQ_update Then .BRITENIX_TYP += "MSMQ, "
                    If .Is_NFS_update Then .BRITENIX_TYP += "NFS, "
                    If .Is_Other_Addition_update Then
                        .BRITENIX_TYP += "Other, "
                        If Not .StatusInfoOfPack.Contains(.Is_Other_Addition_name) Then .StatusInfoOfPack += "This is a package for " + .Is_Other_Addition_name
                    End If
                    If .Is_RemoteFx_update And Foundation_is_Server Then .BRITENIX_TYP += "remoteFX, "
                    If Foundation_is_Client AndAlso .Is_RSAT_update Then .BRITENIX_TYP += "RSAT, "
                    If .Is_SNMP_update Then .BRITENIX_TYP += "SNMP, "
                    If .Is_SUA_update Then .BRITENIX_TYP += "SUA, "
                    If .Is_GroupP_update Then .BRITENIX_TYP += "GroupPolicy, "
                    If .Is_VMdriver_update Then .BRITENIX_TYP += "VM driver, "
                    If .Is_VPC_update Then .BRITENIX_TYP += "VPC, "
                    If .Is_WIF_update Then .BRITENIX_TYP += "WIF, "
                    If .Is_wmp_Network_sharing_update Then .BRITENIX_TYP += "WMPNetShare/MCenter, "
                    If .Is_WUA_update Then .BRITENIX_TYP += "WUA, "

                    ' This drops the trailing ", ". An empty type becomes a single space.
                    If .BRITENIX_TYP.Length > 2 Then
                        .BRITENIX_TYP = Mid(.BRITENIX_TYP, 1, .BRITENIX_TYP.Length - 2)
                    End If

                    If .BRITENIX_TYP.Length = 0 Then
                        .BRITENIX_TYP = " "
                    End If
                End With
            Next
            ' The bar maximum is x - 1 because the pair tests below stop one entry before the end.
            getop2.ProgressBar1.Maximum = x - 1
            getop2.ProgressBar1.Minimum = 0
            getop2.ProgressBar1.Value = 0
            getop2.ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)
            getop2.Outputfilename.Visible = False

            'Find GDR updates of updates, which have LDR updates, too
            If Check_for_GDR_if_LDR_present Then
                ' The GDR-with-LDR counters are shown whenever that check is on, even when the
                ' marking below does not run.
                getop2.GDRLDR_Text.Visible = True
                getop2.GDRLDR_NUM.Visible = True
            End If

            ' The marking runs only with both checks on. With the GDR check on and the superseded
            ' check off, neither this block nor the one below runs.
            If Check_for_superseded And Check_for_GDR_if_LDR_present Then
                getop2.Action_Text.Text = "Checking for GDR with LDR present"
                Call Cal_counters(getop1, getop2, Pack, x)
                getop2.Update()

                ' The loop stops at x - 1 because each step also reads Pack(js + 1). The bar
                ' maximum was set to x - 1 for the same reason.
                For js = 1 To x - 1
                    If js >= getop2.ProgressBar1.Value + getop2.ProgressBar1.Step Or js = 1 Or js = x - 1 Then
                        getop2.ProgressBar1.Value = js
                        getop2.Update()
                    End If
                    With Pack(js)
                        ' This matches a GDR package whose name is its KB, or "IE9-" plus its KB,
                        ' when the next entry is the LDR package of the same KB. Val reads only
                        ' the leading digits, e.g. "12345_abc" gives 12345. The test depends on
                        ' the sort placing the LDR entry directly after the GDR one.
                        If (Not .LDR_Pack And (Val(.Name) = .KB Or .Name = "IE9-" & CStr(.KB))) AndAlso (Pack(js + 1).LDR_Pack And Pack(js + 1).KB = .KB) Then
                            ' A kept GDR package with plain OK status gets '/GDR' and the keep
                            ' note. If the earlier keep pass already made it OK/GDR, this test
                            ' fails and the Else branch leaves its status alone.
                            If getop2.CheckBox_GDR_LDR_to_keep.Checked AndAlso .is_GDR_LDR_to_KEEP AndAlso .StatusOfPack = "OK" Then
                                Pack(js).StatusOfPack += "/GDR"
                                Pack(js).StatusInfoOfPack += "KEEP this GDR update to avoid Windows message 'new updates are available'! "
                            Else
                                ' An OK GDR package becomes OK/REMOVE, which the remover collects
                                ' after the plain removals. The note depends on whether the LDR
                                ' partner came from the input or from the reference.
                                If .StatusOfPack = "OK" Then
                                    .StatusOfPack += "/REMOVE"
                                    If Pack(js + 1).Is_added_from_Ref Then
                                        .StatusInfoOfPack += "LDR version available. You can REMOVE this GDR version! "
                                    Else
                                        .StatusInfoOfPack += "LDR version present. You can REMOVE this GDR version. "
                                    End If
                                End If
                                If .StatusOfPack = "ADD" Or .StatusOfPack = "ADDLATER" Then
                                    ' XXX marks an add that is not needed because the LDR package
                                    ' is there. NumMissing is lowered now, and the rows themselves
                                    ' are dropped further down.
                                    .StatusOfPack = "XXX"
                                    NumMissing = NumMissing - 1
                                End If
                            End If
                        End If
                    End With
                Next
            End If

            ' When the GDR check is off, an ADD of a GDR package that has an LDR partner becomes
            ' OK/ADD instead.
            If Not Check_for_GDR_if_LDR_present Then
                getop2.Action_Text.Text = "Processing missing updates"
                Call Cal_counters(getop1, getop2, Pack, x)
                getop2.Update()
                ' Runs only with the GDR check off, whatever the superseded check says.
                For js = 1 To x - 1
                    If js >= getop2.ProgressBar1.Value + getop2.ProgressBar1.Step Or js = 1 Or js = x - 1 Then
                        getop2.ProgressBar1.Value = js
                        getop2.Update()
                    End If
                    With Pack(js)
                        ' Same pair test, but only ADD entries change, to OK/ADD, so the copier
                        ' does not list the GDR copy.
                        If (Not .LDR_Pack And (Val(.Name) = .KB Or .Name = "IE9-" & CStr(.KB))) AndAlso (Pack(js + 1).LDR_Pack And Pack(js + 1).KB = .KB) AndAlso .StatusOfPack = "ADD" Then
                            .StatusOfPack = "OK/ADD"
                            If Pack(js + 1).Is_added_from_Ref Then
                                .StatusInfoOfPack += "Nevertheless, there is also an LDR version of this update that you could install. "
                            Else
                                .StatusInfoOfPack += "Nevertheless, the LDR package of this update is installed. "
                            End If
                        End If
                    End With
                Next
            End If

            ' NumMissing already leaves out the XXX rows.
            getop2.New_NUM.Text = CStr(NumMissing)
            getop2.New_NUM.Visible = True
            getop2.New_Text.Visible = True
            getop2.Update()
            ' js starts at 0 because the loop increments it first.
            js = 0
            Do While js < x
                js = js + 1
                With Pack(js)
                    ' The XXX rows are removed by the same last-slot swap, and a re-sort follows.
                    Do While js <= x AndAlso .StatusOfPack = "XXX"
                        ' Unlike the category removals, NumMissing and ii are not changed here,
                        ' because NumMissing was already lowered when these rows were marked.
                        Pack(js) = Pack(x)
                        x = x - 1
                    Loop
                End With
            Loop
            ' Sorted again after the swaps, before the final count and the report.
            SortPack(x, Pack)

            ' This final count supplies the slot 0 figures that the output dialog reads below.
            Call Cal_counters(getop1, getop2, Pack, x)
            getop2.Update()
            If getop2.Label14.Visible Then
                getop2.Timer1.Start()
            End If

            If RTM_FILES_FOUND Then
                getop2.Timer2.Start()
            End If

            getop2.UseWaitCursor = False
            getop2.Testlauf.Text = "Overview 2"
            getop1.Testlauf.Text = "Overview 1"
            getop2.ShowTotal.Visible = True

            getop2.Text = "Overview 2"
            getop1.Text = "Overview 1"
            getop2.Output_Text.Visible = True
            getop2.DataLinesOut.Visible = True
            getop1.Visible = False
            ' Both forms must be hidden before the modal call on getop2.
            getop2.Visible = False

            getop2.OK_Button.Enabled = True
            getop2.OK_Button.Visible = True
            getop2.CANCEL_Button.Enabled = True
            getop2.CANCEL_Button.Visible = True

            ' The final overview. Declining here ends the run, and the report file opened earlier
            ' stays empty.
            getop2.ShowDialog()
            If Not JaClicked Then
                GoTo Programmende
            End If
            getop2.UseWaitCursor = False
            getop2.ShowTotal.Visible = False
            getop2.OK_Button.Enabled = False
            getop2.OK_Button.Visible = False
            getop2.CANCEL_Button.Enabled = False
            getop2.CANCEL_Button.Visible = False

            getop2.Timer2.Stop()
            getop2.Timer1.Stop()
            If getop2.Label14.Visible Then
                getop2.Num_of_Bad_Found.Visible = True
            End If
            getop2.spsuperseded_NOT_RUN.Visible = RTM_FILES_FOUND
            ' Both overview forms now sit at the top of the screen, getop1 in the left corner and
            ' getop2 at the X worked out earlier.
            TimerStart.Y = 0
            getop2.Location = TimerStart

            getop1.Show()
            getop2.Show()

            ' Ord tracks the longest status text among the types added in this loop.
            Ord = 0
            ' This counts how many packages carry each distinct status text, for the summary list.
            ' anztyps and TYPEN are extended here, not cleared.
            For x2 = 1 To x
                With Pack(x2)
                    For z2 = 1 To anztyps
                        ' Example: statuses OK, OK and REMOVE give TYPEN(1) = OK with Anz 2 and
                        ' TYPEN(2) = REMOVE with Anz 1, if anztyps was 0 before.
                        If .StatusOfPack = TYPEN(z2).Text Then
                            TYPEN(z2).Anz += 1
                            ' A known status jumps past the append to the next package.
                            GoTo Naechster
                        End If
                    Next
                    anztyps = anztyps + 1
                    TYPEN(anztyps).Anz = 1
                    TYPEN(anztyps).Text = .StatusOfPack
                    Ord = Math.Max(TYPEN(anztyps).Text.Length, Ord)
                End With
Naechster:
            Next x2

            For x2 = 0 To anztyps - 1
                If TYPEN(x2 + 1).Text.Length < Ord Then
                End If
            Next

            'Remove von Updates / add von Update
            NumRemove = 0
            NumRemoveAll = 0
            NumAdd = 0

            ' Both index lists are filled from index 1 and hold at most x entries.
            ReDim RemIND(x)
            ReDim AddIND(x)

            NumRemove = 0
            For x2 = 1 To x
                With Pack(x2)
                    ' While any BAD package exists, only BAD packages go into the removal list.
                    ' The usual REMOVE statuses are not collected in that case.
                    If NumBad = 0 Then
                        ' The four removal statuses are collected in Pack order. For example,
                        ' REMOVE in slot 3, REMOVE/FORCED in slot 7 and REMOVELATER in slot 9 give
                        ' RemIND(1) to RemIND(3) = 3, 7, 9.
                        If .StatusOfPack = "REMOVE" Then
                            NumRemove = NumRemove + 1
                            RemIND(NumRemove) = x2
                        ElseIf .StatusOfPack = "REMOVE/ADD" Then
                            NumRemove = NumRemove + 1
                            RemIND(NumRemove) = x2
                        ElseIf .StatusOfPack = "REMOVELATER" Then
                            NumRemove = NumRemove + 1
                            RemIND(NumRemove) = x2
                        ElseIf .StatusOfPack = "REMOVE/FORCED" Then
                            NumRemove = NumRemove + 1
                            RemIND(NumRemove) = x2
                        End If
                    ' Only a status of exactly BAD goes to the remover. BAD/IGNORE parts, which
                    ' are not present, are left out here but still reach the add list below.
                    ElseIf .StatusOfPack = "BAD" Then
                        NumRemove = NumRemove + 1
                        RemIND(NumRemove) = x2
                    End If
                End With
            Next x2

            ' RemIND holds plain removals first (1 to NumRemove), then the OK/REMOVE GDR packages
            ' (NumRemove + 1 to NumRemoveAll). The remover script handles the two ranges
            ' differently.
            NumRemoveAll = NumRemove

            ' The OK/REMOVE packages are collected only outside BAD mode, after all plain
            ' removals.
            If NumBad = 0 Then
                For x2 = 1 To x
                    If Pack(x2).StatusOfPack = "OK/REMOVE" Then
                        NumRemoveAll = NumRemoveAll + 1
                        RemIND(NumRemoveAll) = x2
                    End If
                Next
            End If

            NumAdd = 0
            For x2 = 1 To x
                With Pack(x2)
                    If NumBad = 0 Then
                        ' ADD/GDR and ADD/LDR come from the keep pass. Statuses such as ADDLATER,
                        ' ADD/EXCLUSIVE and OK/ADD are not copied.
                        If .StatusOfPack = "ADD" Or .StatusOfPack = "REMOVE/ADD" Or .StatusOfPack = "ADD/GDR" Or .StatusOfPack = "ADD/LDR" Then
                            ' A package is taken only when its file or its GDR/LDR kind differs
                            ' from the last package taken. Language variants that share one file
                            ' are therefore copied once, but only when they are adjacent in the
                            ' sorted list. On the first test AddIND(0) is still 0, so the
                            ' comparison is with Pack(0).
                            If .filename <> Pack(AddIND(NumAdd)).filename Or .LDR_Pack <> Pack(AddIND(NumAdd)).LDR_Pack Then
                                ' Example: two language variants share one file in slots 4 and 5.
                                ' Slot 4 is taken; slot 5 matches Pack(4) in file and kind, so it
                                ' is skipped.
                                NumAdd = NumAdd + 1
                                AddIND(NumAdd) = x2
                            End If
                        End If
                    ' In BAD mode every status containing BAD, including BAD/IGNORE, goes to the
                    ' add list.
                    ElseIf .StatusOfPack.Contains("BAD") AndAlso (.filename <> Pack(AddIND(NumAdd)).filename Or .LDR_Pack <> Pack(AddIND(NumAdd)).LDR_Pack) Then
                        ' BAD entries are listed for copying so they can be added again after
                        ' removal, as their notes ask.
                        NumAdd = NumAdd + 1
                        AddIND(NumAdd) = x2
                    End If
                End With
            Next x2

            ' While RTM packages are still present, the remover and copier are turned off. The
            ' closing warning then asks for the spsuperseded cleanup first.
            If RTM_FILES_FOUND Then
                getout.spsuperseded_NOT_RUN.Visible = True
                getout.Create_Remover.Enabled = False
                getout.Create_Remover.Checked = False
                getout.Disable_Options_Msg.Visible = True
                getout.Create_copier.Enabled = False
                getout.Create_copier.Checked = False
            ElseIf NumRemoveAll = 0 Then
                ' With nothing to remove, the remover option is greyed out and cleared.
                getout.Create_Remover.Enabled = False
                getout.Create_Remover.Checked = False
            End If

            ' Ascending sorting orders the status rows by their text; the counts in the second
            ' column play no part in the order.
            getout.ListView1.View = View.Details
            getout.ListView1.LabelEdit = False
            getout.ListView1.AllowColumnReorder = True
            getout.ListView1.GridLines = True
            getout.ListView1.Sorting = SortOrder.Ascending

            For x2 = 1 To anztyps
                ' Image index 0 is given, which draws an image only if the ListView has an image
                ' list.
                ITEMX = New ListViewItem(TYPEN(x2).Text, 0)
                ITEMX.SubItems.Add(CStr(TYPEN(x2).Anz))
                ' Any status containing BAD, including BAD/IGNORE, is highlighted in red.
                If TYPEN(x2).Text.Contains("BAD") Then
                    ITEMX.BackColor = Color.Red
                    ITEMX.ForeColor = Color.White
                End If
                getout.ListView1.Items.Add(ITEMX)
            Next

            With getout
                .FoundationIn.Text = getop2.FoundationIn.Text
                ' Slot 0 counts every package. Its in total is the number of input packages. Its
                ' remove total counts every status containing REMOVE, and its add total every
                ' status containing ADD, such as ADD, OK/ADD, ADDLATER and REMOVE/ADD.
                .DataLines.Text = CStr(Counters_in(0))
                .Removed_NUM.Text = CStr(Counters_remove(0))
                .New_NUM.Text = CStr(Counters_ADD(0))
                ' Output lines are input plus added minus removed, e.g. 300 + 12 - 25 = 287.
                .DataLinesOut.Text = CStr(Counters_in(0) + Counters_ADD(0) - Counters_remove(0))
            End With

            ' The open option is offered when either viewer was found. Which one opens depends on
            ' the report format chosen.
            getout.OpenFile.Enabled = Open_in_Excel_possible Or Open_in_Notepad_possible
            getout.OpenFile.Checked = Open_in_Excel_possible Or Open_in_Notepad_possible

            getout.Create_Outputfile_Excel.Enabled = True
            getout.Create_Outputfile_Notepad.Enabled = True

            getout.Outputfilename.Text = Out_File
            ' The tooltip keeps the full path, since the label below may be shortened.
            getout.ToolTip1.SetToolTip(getout.Outputfilename, Out_File)

            ' A long path is cut from the left until the label is at most 469 pixels wide, then
            ' "...." is put in front so the end of the file name stays visible. The loop ends only
            ' because the label's width follows its text.
            If getout.Outputfilename.Size.Width > 499 Then
                ' Example: a 520-pixel label loses one character per pass until it is 469 pixels
                ' or narrower, and the prefix then adds a few pixels back.
                Do While getout.Outputfilename.Size.Width > 469
                    getout.Outputfilename.Text = Right(getout.Outputfilename.Text, Len(getout.Outputfilename.Text) - 1)
                Loop
                getout.Outputfilename.Text = "...." & getout.Outputfilename.Text
            End If
            getout.Action_Text.Text = "BRITENIX-Outputfile:"
            getout.UseWaitCursor = False

            getout.CANCEL_Button.Enabled = True
            getout.CANCEL_Button.Visible = True
            getout.OK_Button.Enabled = True
            getout.OK_Button.Visible = True
            getop1.Visible = False
            getop2.Visible = False
            getop2.ShowTotal.Visible = True

            ' The folders from /repo-dir: and /up-dir: fill the copier fields, with C:\WU as the
            ' default target.
            If Dir_Repo <> "" Then
                getout.Copy_from_dir.Text = Dir_Repo
            Else
                getout.Copy_from_dir.Text = ""
            End If
            If DirUp <> "" Then
                getout.Copy_to_Dir.Text = DirUp
            Else
                getout.Copy_to_Dir.Text = "C:\WU"
            End If
            ' This test also covers runs without RTM files, so the remover is off whenever its
            ' list is empty.
            If NumRemoveAll = 0 Then
                getout.Create_Remover.Enabled = False
                getout.Create_Remover.Checked = False
            End If
            ' Likewise, the copier is off when nothing is to be added.
            If NumAdd = 0 Then
                getout.Create_copier.Enabled = False
                getout.Create_copier.Checked = False
            End If

            ' The user picks the report format and the scripts to create here, and everything
            ' below reads these choices.
            getout.ShowDialog()

            If Not JaClicked Then
                GoTo Programmende
            End If

            ' Read once. It decides both the report layout and whether Excel or Notepad opens the
            ' report.
            ExcelOK = getout.Create_Outputfile_Excel.Checked

            With getout
                .CANCEL_Button.Enabled = False
                .CANCEL_Button.Visible = False
                .OK_Button.Enabled = False
                .OK_Button.Visible = False

                .Create_Remover.Enabled = False
                .Create_Updater.Enabled = False
                .Limit_to_75.Enabled = False
                .Download_missing_updates.Enabled = False
                .Create_copier.Enabled = False
                .Copy_from_dir.Enabled = False
                .Copy_to_Dir.Enabled = False
                .Browse_Copy_from_Dir.Enabled = False
                .Browse_Copy_to_Dir.Enabled = False
                .OpenFile.Enabled = False
                .Create_Outputfile_Excel.Enabled = False
                .Create_Outputfile_Notepad.Enabled = False
                .Create_without_OK.Enabled = False

                .Text = "Program End"
                .Testlauf.Text = "Program End"

                ' The bar follows the report rows.
                .ProgressBar1.Maximum = x
                .ProgressBar1.Minimum = 0
                .ProgressBar1.Value = 1
                .ProgressBar1.Step = CInt(Math.Max(x / 100, 1) * 2)
                .Action_Text.Text = "Creating BRITENIX-Outputfile:"
            End With

            getout.Show()

            ' Slots 1 to 14 hold each column's widest cell; slot 0 is not used.
            ReDim Spaltenmax(14)
            ' Row 0 holds the headers, and columns run from 1 to 14.
            ReDim Ausgabe(x, 14)

            ' The Excel report is tab-separated with quoted text fields. The Notepad report has no
            ' quotes and pads every column with spaces.
            Quote = """"
            If Not ExcelOK Then
                Quote = ""
            End If

            ' The headers of columns 3 to 6 use the input's own column names, so they match the
            ' heading text of the input file.
            Ausgabe(0, 1) = "[KB#]"
            Ausgabe(0, 2) = "[Version]"
            Ausgabe(0, 3) = "[" & Anz_Column(2) & "]"
            Ausgabe(0, 4) = "[" & Anz_Column(3) & "]"
            Ausgabe(0, 5) = "[" & Anz_Column(4) & "]"
            Ausgabe(0, 6) = "[" & Anz_Column(1) & "]"
            Ausgabe(0, 7) = "[Language]"
            Ausgabe(0, 8) = "[Filename]"
            Ausgabe(0, 9) = "[Superseded]"
            Ausgabe(0, 10) = "[SupersedingUpdates]"
            Ausgabe(0, 11) = "[BRITENIX-Type]"
            Ausgabe(0, 12) = "[BRITENIX-State]"
            Ausgabe(0, 13) = "[BRITENIX-StateRemarks]"
            Ausgabe(0, 14) = "[NotInstalledSupersedingUpdates]"

            For x2 = 1 To x
                ' KB is written as a plain number without quotes, and a BAD package shows its
                ' negated KB.
                Ausgabe(x2, 1) = CStr(Pack(x2).KB)
                Ausgabe(x2, 2) = Quote & Pack(x2).VersionText & Quote
                Ausgabe(x2, 3) = Quote & Pack(x2).State & Quote
                Ausgabe(x2, 4) = Quote & Pack(x2).ReleaseType & Quote
                ' InstallTime is not quoted either.
                Ausgabe(x2, 5) = Pack(x2).InstallTime
                Ausgabe(x2, 6) = Quote & Pack(x2).Name & Quote
                Ausgabe(x2, 7) = Quote & Pack(x2).Language & Quote
                Ausgabe(x2, 8) = Quote & Pack(x2).filename & Quote
                ' The superseded column holds 'yes' or stays empty, quoted in the Excel form.
                If Pack(x2).Is_Superseded Then
                    Ausgabe(x2, 9) = Quote & "yes" & Quote
                Else
                    Ausgabe(x2, 9) = Quote & "" & Quote
                End If
                Ausgabe(x2, 10) = Quote & Pack(x2).SupersedingUpdates & Quote
                Ausgabe(x2, 11) = Quote & Pack(x2).BRITENIX_TYP & Quote
                Ausgabe(x2, 12) = Quote & Pack(x2).StatusOfPack & Quote
                Ausgabe(x2, 13) = Quote & Pack(x2).StatusInfoOfPack & Quote
                Ausgabe(x2, 14) = Quote & Pack(x2).MissingSupersedingUpdates & Quote
            Next

            'Minbreite ermitteln
            For Spalte = 1 To 14
                ' The header width is the starting minimum, which data rows can only widen. Widths
                ' are measured after quoting, so in the Excel form they include the two quote
                ' marks.
                Spaltenmax(Spalte) = Ausgabe(0, Spalte).Length
                For x2 = 1 To x
                    Spaltenmax(Spalte) = Math.Max(Ausgabe(x2, Spalte).Length, Spaltenmax(Spalte))
                Next
            Next

            ' Row 0 is included, so the header is padded like the data rows.
            For x2 = 0 To x
                For Spalte = 1 To 14
                    If ExcelOK Then
                        Ausgabe(x2, Spalte) &= vbTab
                    Else
                        ' Each cell is padded to the widest value in its column plus one space.
                        ' For a column whose widest value has 12 characters, a 5-character value
                        ' gets 8 trailing spaces.
                        Ausgabe(x2, Spalte) &= Space(Spaltenmax(Spalte) - Ausgabe(x2, Spalte).Length + 1)
                    End If
                Next
            Next
            ' The header row is always written; the option to skip rows below applies only to data
            ' rows.
            For Spalte = 1 To 14
                w.Write(Ausgabe(0, Spalte))
            Next

            w.WriteLine()
            ' NumWritten counts the rows actually written.
            NumWritten = 0
            For x2 = 1 To x
                ' Create_without_OK leaves out rows that need no action. The progress bar follows
                ' x2, not the number of rows written.
                If getout.Create_without_OK.Checked AndAlso (Pack(x2).StatusOfPack = "OK" Or Pack(x2).StatusOfPack = "OK/GDR" Or Pack(x2).StatusOfPack = "OK/LDR" _
                    Or Pack(x2).StatusOfPack = "KEEP" Or Pack(x2).StatusOfPack = "IGNORE") Then
                    Continue For
                End If
                NumWritten = NumWritten + 1
                ' The bar moves with x2, so skipped rows still advance it.
                If x2 >= getout.ProgressBar1.Value + getout.ProgressBar1.Step Or x2 = 1 Or x2 = x Then
                    getout.ProgressBar1.Value = x2
                    getout.Update()
                End If

                For Spalte = 1 To 14
                    w.Write(Ausgabe(x2, Spalte))
                Next
                w.WriteLine()
            Next

            ' Closing flushes the report before it may be opened below.
            w.Close()

            getout.ProgressBar1.Value = x
            getout.Update()

            ' FileClose with no arguments closes every file number opened with FileOpen.
            FileClose()

            If getout.OpenFile.Checked Then
                If ExcelOK Then
                    ' excelinstpath is the raw LocalServer32 command, with the quoted report path
                    ' appended. Wait is False, so the run goes on while Excel opens.
                    Shell(excelinstpath & " """ & Out_File & """", AppWinStyle.MinimizedNoFocus, False)
                Else
                    ' The Notepad command from the registry, without its ' %1', gets the quoted
                    ' report path in the same way.
                    Shell(notepadpath & " """ & Out_File & """", AppWinStyle.MinimizedNoFocus, False)
                End If
            End If

            ' These flags record which scripts were written, for the closing info message.
            Removerneu = False
            Copierneu = False
            Updaterneu = False

            ' Earlier scripts are deleted in the current folder and in the target folder first, so
            ' a script from a previous run is never left beside the new ones.
            delete_file("Remove_OLD.cmd")
            delete_file("Copy_Files_2_add.cmd")
            delete_file(getout.Copy_to_Dir.Text & "\update.cmd")
            delete_file(getout.Copy_to_Dir.Text & "\update_Normal.cmd")
            delete_file(getout.Copy_to_Dir.Text & "\update_LDR.cmd")
            delete_file("Remove_OLD.cmd")
            delete_file("Copy_Files_2_add.cmd")
            ' The updater scripts are also deleted in the current folder, as well as in the target
            ' folder.
            delete_file("update.cmd")
            delete_file("update_Normal.cmd")
            delete_file("update_LDR.cmd")

            getout.ProgressBar1.Visible = False

            ' The remover is written only when something is to be removed and its box is checked.
            ' Otherwise the jump leads to the copier part.
            If NumRemoveAll = 0 Or Not getout.Create_Remover.Checked Then
                GoTo SeitenEnde4
            End If

            getout.Action_Text.Text = "Creating Remover:"
            getout.Outputfilename.Text = "Remove_OLD.cmd"
            getout.Update()

            ' Same retry loop as for the report, here for the remover script.
            Do
                Try
                    w = My.Computer.FileSystem.OpenTextFileWriter("Remove_OLD.cmd", False, ascii)
                    Exit Do
                Catch ex As Exception
                    If Err.Number = 57 Then
                        XX = MsgBox(Err.Description & vbCrLf & vbCrLf, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Question)
                        If XX = MsgBoxResult.Retry Then
                            Continue Do
                        End If
                        End
                    End If
                    Throw
                End Try
            Loop

            w.WriteLine("@echo off")
            ' Every dism call targets %dest%, so editing this one line switches all of them to
            ' another target.
            w.WriteLine("      set dest=/online")
            ' The script targets the running system. The two rem lines are a template for
            ' switching to an offline image.
            w.WriteLine("rem   set tmpdir=D:\offline")
            w.WriteLine("rem   set dest=/image:%tmpdir%")

            ' The echoed total includes the OK/REMOVE packages that are removed one by one at the
            ' end.
            w.WriteLine("Echo Number of packages to remove : " & NumRemoveAll)

            ' Packages are removed ten per dism call. For NumRemove = 23 the batches are 1-10,
            ' 11-20 and 21-23, and only the last batch runs without /norestart.
            For x2 = 1 To NumRemove Step 10
                w.WriteLine("Echo Removing package " &
                    CStr(x2) & " to " &
                    CStr(Math.Min(x2 + 9, NumRemove)) &
                    " of " & NumRemoveAll & " packages")
                ' The batch that ends at NumRemove is written without /norestart, and every
                ' earlier batch carries it.
                If Math.Min(x2 + 9, NumRemove) = NumRemove Then
                    ' RTrim removes trailing spaces from the stored identity before it is used as
                    ' a package name.
                    w.Write("dism %dest%            /remove-package" & " /packagename:" & RTrim(Pack(RemIND(x2)).Identity) & " ")
                Else
                    w.Write("dism %dest% /norestart /remove-package" & " /packagename:" & RTrim(Pack(RemIND(x2)).Identity) & " ")
                End If

                ' Adds up to nine more packages to the same call. For x2 = 21 and NumRemove = 23
                ' it adds 22 and 23 and skips the rest.
                For r = 1 To 9
                    If x2 + r <= NumRemove Then
                        w.Write(" /packagename:" & RTrim(Pack(RemIND(x2 + r)).Identity) & " ")
                    End If
                Next

                w.WriteLine("")
                w.WriteLine("Echo.")
            Next

            ' The echo for the one-by-one part appears only when OK/REMOVE packages exist.
            If NumRemoveAll > NumRemove Then
                w.WriteLine("Echo Removing package " &
                        CStr(NumRemove + 1) & " to " &
                        CStr(NumRemoveAll) &
                        " of " & NumRemoveAll & " packages")
            End If

            ' The OK/REMOVE packages are removed with one dism call each, and a PAUSE follows each
            ' call.
            For x2 = NumRemove + 1 To NumRemoveAll
                ' These single calls carry no /norestart.
                w.WriteLine("dism %dest%            /remove-package" & " /packagename:" & RTrim(Pack(RemIND(x2)).Identity) & " ")
                w.WriteLine("Echo.")
                w.WriteLine("PAUSE")
            Next

            ' The closing PAUSE keeps the window open after the last call.
            w.WriteLine("PAUSE")
            w.Close()
            Removerneu = True

SeitenEnde4:
            ' The copier is written only when something is to be added and its box is checked.
            If NumAdd = 0 Or Not getout.Create_copier.Checked Then
                GoTo SeitenEndeA
            End If
            getout.Action_Text.Text = "Creating Copier:"
            getout.Outputfilename.Text = "Copy_Files_2_add.cmd"
            getout.Update()
            Do
                Try
                    ' No Exit Do follows this open. The loop runs on through the copier and
                    ' updater parts and is left either by the Exit Do after the Update.cmd open or
                    ' by a jump to SeitenEndeA.
                    w = My.Computer.FileSystem.OpenTextFileWriter("Copy_Files_2_add.cmd", False, ascii)
                Catch ex As Exception
                    If Err.Number = 57 Then
                        XX = MsgBox(Err.Description & vbCrLf & vbCrLf, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Question)
                        If XX = MsgBoxResult.Retry Then
                            Continue Do
                        End If
                        End
                    End If
                    Throw
                End Try
                ' Lowering NumAdd here limits the link lookup, the copy list and the download list
                ' to the first 75 entries of AddIND.
                If getout.Limit_to_75.Checked Then
                    NumAdd = Math.Min(NumAdd, 75)
                End If

                ' Fills Update_Link(1) to Update_Link(AnzUpdateLinks), which both the file-name
                ' lookup and the download lookup below read.
                Get_Update_Links()

                ' Only the AddIND entries up to NumAdd are looked up.
                For x2 = 1 To NumAdd
                    For u = 1 To AnzUpdateLinks
                        ' Update_Link is in ascending Nr order. The scan stops at the first link
                        ' whose Nr is not below the package's KB, and a cab flag on the package's
                        ' own link changes the file name from .msu to .cab. Math.Abs is needed
                        ' because BAD packages carry a negated KB.
                        If Update_Link(u).Nr = Math.Abs(Pack(AddIND(x2)).KB) Or Update_Link(u).Nr > Math.Abs(Pack(AddIND(x2)).KB) Then
                            If Update_Link(u).cab And Update_Link(u).Nr = Math.Abs(Pack(AddIND(x2)).KB) Then
                                ' Only the stored file name changes, so the copy lines, checks and
                                ' downloads below all use the .cab name.
                                Pack(AddIND(x2)).filename = Pack(AddIND(x2)).filename.Replace(".msu", ".cab")
                            End If
                            Exit For
                        End If
                    Next
                Next
                w.WriteLine("@echo off")
                w.WriteLine("")
                w.WriteLine("REM !!!! change the following 2 lines as you need !!!! ")
                ' The folders from the dialog are written as variables at the top, so the script
                ' can be edited there.
                w.WriteLine("    set Repo_Path=" & getout.Copy_from_dir.Text)
                w.WriteLine("    set Work_Folder=" & getout.Copy_to_Dir.Text)
                w.WriteLine("")

                w.WriteLine("")
                w.WriteLine("")
                ' The LDR and Normal folders are deleted and created again so only files from this
                ' run remain. The try_again loop spins until both folders are gone before they are
                ' recreated.
                w.WriteLine("if not exist ""%Work_Folder%""        md       ""%Work_Folder%""        >nul")
                w.WriteLine("if     exist ""%Work_Folder%\LDR""    rd /s /Q ""%Work_Folder%\LDR""    ")
                w.WriteLine("if     exist ""%Work_Folder%\Normal"" rd /s /Q ""%Work_Folder%\Normal"" ")
                w.WriteLine("")
                w.WriteLine("REM")
                w.WriteLine("REM wait for RMDIR to finish")
                w.WriteLine("REM")
                w.WriteLine("")

                ' The try_again loop below spins without delay until rd has removed both folders.
                w.WriteLine("echo       Wait for RMDIR to finish")
                w.WriteLine("echo.")
                w.WriteLine("echo If you have to wait for long folder")
                w.WriteLine("echo ""%Work_Folder%\Normal"" ")
                w.WriteLine("echo or folder")
                w.WriteLine("echo ""%Work_Folder%\LDR"" ")
                w.WriteLine("echo is in use (cancel cmd and start again)")
                w.WriteLine("echo.")
                w.WriteLine(":try_again")
                w.WriteLine("if     exist ""%Work_Folder%\LDR""    goto try_again")
                w.WriteLine("if     exist ""%Work_Folder%\Normal"" goto try_again")
                w.WriteLine("")
                w.WriteLine("if not exist ""%Work_Folder%\LDR""    md       ""%Work_Folder%\LDR""    >nul")
                w.WriteLine("if not exist ""%Work_Folder%\Normal"" md       ""%Work_Folder%\Normal"" >nul")
                w.WriteLine("")

                w.WriteLine("Echo Number of Packages to ADD : " & NumAdd)
                w.WriteLine("")
                ' Files are grouped ten to a block under an echo header; 23 files give headers for
                ' 1 to 10, 11 to 20 and 21 to 23.
                For x2 = 1 To NumAdd Step 10
                    w.WriteLine("Echo Copying files " &
                    CStr(x2) & " to " &
                    CStr(Math.Min(x2 + 9, NumAdd)) &
                    " of " & NumAdd & " packages to ADD")
                    w.WriteLine("")
                    For k = 0 To 9
                        If x2 + k <= NumAdd Then
                            ' The file name is padded to 45 characters so the target column lines
                            ' up; a longer name gets no padding. LDR packages go to the LDR folder
                            ' and all others go to Normal.
                            w.Write("xcopy ""%Repo_Path%\" & Pack(AddIND(x2 + k)).filename & """" & Space(Math.Max(0, 45 - Pack(AddIND(x2 + k)).filename.Length)) & " ""%Work_Folder%")
                            ' LDR packages are copied into the LDR folder and all others into
                            ' Normal.
                            If Pack(AddIND(x2 + k)).LDR_Pack Then
                                w.WriteLine("\LDR""    /y >nul")
                            Else
                                w.WriteLine("\Normal"" /y >nul")
                            End If
                        End If
                    Next k
                    w.WriteLine("")
                Next x2

                ' The two counters start at 0 before the existence checks.
                w.WriteLine("set filesmissingNormal=0")
                w.WriteLine("set filesmissingLDR=0")
                w.WriteLine("")
                w.WriteLine("Echo.")
                w.WriteLine("Echo.")
                w.WriteLine("Echo =========================")
                w.WriteLine("Echo check if all files exist: ")
                w.WriteLine("Echo.")
                For x2 = 1 To NumAdd Step 10
                    For k = 0 To 9
                        If x2 + k <= NumAdd Then
                            With Pack(AddIND(x2 + k))
                                If .LDR_Pack Then
                                    ' Each missing file is echoed and counted by folder. '&' runs
                                    ' both commands from one line inside the parentheses.
                                    w.WriteLine("if not exist ""%Work_Folder%\LDR\" & .filename & """    (ECHO " & .filename & " missing in LDR    &set /a filesmissingLDR+=1)")
                                Else
                                    w.WriteLine("if not exist ""%Work_Folder%\Normal\" & .filename & """ (ECHO " & .filename & " missing in Normal &set /a filesmissingNormal+=1)")
                                End If
                            End With
                        End If
                    Next
                Next
                w.WriteLine("Echo ====================================================")
                ' ChrW(7) is the BEL character, so the echo beeps when files are missing.
                w.WriteLine("if NOT %filesmissingLDR%==0     Echo " & ChrW(7))
                w.WriteLine("if NOT %filesmissingNormal%==0  Echo " & ChrW(7))
                w.WriteLine("Echo Missing Files: Normal:%filesmissingNormal%    LDR:%filesmissingLDR%")

                w.WriteLine("Echo.")

                w.WriteLine("PAUSE")

                ' The download part is added only when its box was checked in the output dialog.
                If getout.Download_missing_updates.Checked Then

                    ' Two base paths are built: a generic folder used when no link entry fits, and
                    ' a base for link entries. Both get the architecture folder added below.
                    WGETPATH = "http://hotfixes.example/Windows.7/hotfixes"
                    ghacklink0 = "http://britenix-mirror.example/hotfix"
                    If Foundation_is_x86 Then
                        WGETPATH += "/x86/"
                        ghacklink0 += "/x86/"
                    Else
                        WGETPATH += "/x64/"
                        ghacklink0 += "/x64/"
                    End If

                    ' Works out one download path for each package to add.
                    For x2 = 1 To NumAdd
                        With Pack(AddIND(x2))
                            For u = 1 To AnzUpdateLinks
                                ' BAD packages carry a negated KB, so the absolute value is
                                ' compared.
                                KBAbs = Math.Abs(.KB)
                                ' An exact link match sets the per-architecture path. An empty
                                ' path moves on to the next link entry. If no link matches before
                                ' Nr passes the KB, the generic WGETPATH folder is used.
                                If KBAbs = Update_Link(u).Nr Then
                                    If Foundation_is_x86 Then
                                        .Down_load_path = Update_Link(u).x86
                                    Else
                                        .Down_load_path = Update_Link(u).x64
                                    End If

                                    ' An empty path for this architecture moves on to the next
                                    ' link entry. If that entry's Nr is larger, the scan ends and
                                    ' the generic folder is used.
                                    If .Down_load_path = "" Then Continue For
                                    ' A link that is already an http address is used unchanged,
                                    ' with no prefix, file name or quotes added.
                                    If .Down_load_path.StartsWith("http:") Then
                                        GoTo Naechster_Link
                                    End If
                                    ' IE9 packages use the IE9 form of a shared link and IE8
                                    ' packages the IE8 form.
                                    If .Is_IE9_update Then
                                        .Down_load_path = .Down_load_path.Replace("IE8", "IE9")
                                    ElseIf .Is_IE8_update Then
                                        .Down_load_path = .Down_load_path.Replace("IE9", "IE8")
                                    End If
                                    ' The link base, the link path and a slash form the folder,
                                    ' and the file name is added after Pfad_gefunden.
                                    .Down_load_path = ghacklink0 & .Down_load_path & "/"
                                    GoTo Pfad_gefunden
                                End If
                                If KBAbs < Update_Link(u).Nr Then
                                    Exit For
                                End If
                            Next
                            ' Reached when no exact link entry was found before the Nr passed the
                            ' KB, or when the list ran out, so the generic folder is used.
                            .Down_load_path = WGETPATH
' Reached from an exact link match or from the generic fallback, and both are quoted here.
Pfad_gefunden:
                            ' The full address is quoted for the wget call.
                            .Down_load_path = """" & .Down_load_path & .filename & """"
' A full http link jumps here, past the quoting.
Naechster_Link:
                        End With
                    Next x2

                    ' The download part is skipped when the first check found no missing files.
                    w.WriteLine("if NOT %filesmissingLDR%==0     GOTO DOWNLOAD")
                    w.WriteLine("if NOT %filesmissingNormal%==0  GOTO DOWNLOAD")
                    w.WriteLine("GOTO ENDPROG")
                    w.WriteLine(":DOWNLOAD")

                    w.WriteLine("Echo ====================================================")
                    w.WriteLine("")
                    w.WriteLine("")
                    w.WriteLine("")
                    w.WriteLine("")

                    w.WriteLine("Echo.")
                    w.WriteLine("Echo.")
                    w.WriteLine("Echo =========================")
                    w.WriteLine("Echo try downloading missing files: ")
                    w.WriteLine("Echo.")
                    ' Delayed expansion lets !filenum! show the current count inside the
                    ' parenthesised blocks. %filenum% would be expanded only once, when the block
                    ' is read.
                    w.WriteLine("setlocal enabledelayedexpansion")
                    w.WriteLine("set filenum=0")
                    ' filesmissing is the total of both counters from the first check, shown as
                    ' the 'of' count in every download message.
                    w.WriteLine("set /a filesmissing=%filesmissingLDR% + %filesmissingNormal%")

                    For x2 = 1 To NumAdd Step 10
                        For k = 0 To 9
                            If x2 + k <= NumAdd Then
                                With Pack(AddIND(x2 + k))
                                    If .LDR_Pack Then
                                        ' A block for a missing LDR file counts it and announces
                                        ' it. It then copies the file from Normal if it is there
                                        ' and downloads it otherwise.
                                        w.WriteLine("if not exist ""%Work_Folder%\LDR\" & .filename & """    (")
                                        w.WriteLine("      set /a filenum+=1")
                                        w.WriteLine("      echo ****************************************************************************")
                                        w.WriteLine("      echo    Downloading     update:!filenum! of %filesmissing%")
                                        w.WriteLine("      echo **************")
                                        ' A file already present in the other folder is copied
                                        ' instead of fetched again.
                                        w.WriteLine("      if exist ""%Work_Folder%\Normal\" & .filename & """    (")
                                        w.WriteLine("          xcopy ""%Work_Folder%\Normal\" & .filename & """ ""%Work_Folder%\LDR"" /y >nul")
                                        w.WriteLine("      ) ELSE (")
                                        ' -nd stops wget from creating host folders, and -P saves
                                        ' the file straight into the target folder.
                                        w.WriteLine("          wget --ignore-case -nd -P ""%Work_Folder%\LDR""    " & .Down_load_path)
                                        w.WriteLine("      )")
                                        w.WriteLine(")")
                                    Else
                                        ' The Normal block mirrors the LDR one, copying from LDR
                                        ' when possible.
                                        w.WriteLine("if not exist ""%Work_Folder%\Normal\" & .filename & """ (")
                                        w.WriteLine("      set /a filenum+=1")
                                        w.WriteLine("      echo ****************************************************************************")
                                        w.WriteLine("      echo    Downloading     update:!filenum! of %filesmissing%")
                                        w.WriteLine("      echo **************")
                                        w.WriteLine("      if exist ""%Work_Folder%\LDR\" & .filename & """    (")
                                        w.WriteLine("          xcopy ""%Work_Folder%\LDR\" & .filename & """ ""%Work_Folder%\Normal"" /y >nul")
                                        w.WriteLine("      ) ELSE (")
                                        w.WriteLine("          wget --ignore-case -nd -P ""%Work_Folder%\Normal"" " & .Down_load_path)
                                        w.WriteLine("      )")
                                        w.WriteLine(")")
                                    End If
                                End With
                            End If
                        Next
                    Next
                    w.WriteLine("Echo ====================================================")

                    ' The counters are reset and the existence check runs again after the
                    ' download.
                    w.WriteLine("set filesmissingNormal=0")
                    w.WriteLine("set filesmissingLDR=0")

                    w.WriteLine("Echo.")
                    w.WriteLine("Echo.")
                    w.WriteLine("Echo =========================")
                    w.WriteLine("Echo check if all files exist (after download): ")
                    w.WriteLine("Echo.")
                    ' The same checks as before the download, now counting what is still missing.
                    For x2 = 1 To NumAdd Step 10
                        For k = 0 To 9
                            If x2 + k <= NumAdd Then
                                With Pack(AddIND(x2 + k))
                                    If .LDR_Pack Then
                                        w.WriteLine("if not exist ""%Work_Folder%\LDR\" & .filename & """    (ECHO " & .filename & " missing in LDR    &set /a filesmissingLDR+=1)")
                                    Else
                                        w.WriteLine("if not exist ""%Work_Folder%\Normal\" & .filename & """ (ECHO " & .filename & " missing in Normal &set /a filesmissingNormal+=1)")
                                    End If
                                End With
                            End If
                        Next
                    Next
                    w.WriteLine("Echo ====================================================")
                    w.WriteLine("if NOT %filesmissingLDR%==0     Echo " & ChrW(7))
                    w.WriteLine("if NOT %filesmissingNormal%==0  Echo " & ChrW(7))
                    w.WriteLine("Echo Missing Files after download: Normal:%filesmissingNormal%    LDR:%filesmissingLDR%")

                    w.WriteLine("Echo.")

                    w.WriteLine("PAUSE")

                    w.WriteLine("PAUSE")
                    w.WriteLine("Echo ====================================================")
                    ' Target of the jump taken when nothing was missing.
                    w.WriteLine(":ENDPROG")
                End If

                w.Close()
                Copierneu = True
                getout.Action_Text.Text = "Copier created :"

                ' Without the updater box, control leaves the Do loop through SeitenEndeA, with
                ' the copier already closed.
                If Not getout.Create_Updater.Checked Then
                    GoTo SeitenEndeA
                End If
                getout.Action_Text.Text = "Create Updater :"

                ' The LDR updater is made only while no BAD package exists. Update.cmd below calls
                ' it under the same condition, and the two must agree.
                create_updater_cmd("Normal")
                If NumBad = 0 Then
                    create_updater_cmd("LDR")
                End If

                ' This Try still belongs to the Do loop begun for the copier script. Exit Do here
                ' is what ends that loop. A Retry jumps back to its top and rewrites
                ' Copy_Files_2_add.cmd from the start.
                Try
                    ' Update.cmd goes into the target folder, the same folder whose
                    ' update_Normal.cmd and update_LDR.cmd were deleted earlier.
                    w = My.Computer.FileSystem.OpenTextFileWriter(getout.Copy_to_Dir.Text & "\Update.cmd", False, ascii)
                    Exit Do
                Catch ex As Exception
                    If Err.Number = 57 Then
                        XX = MsgBox(Err.Description & vbCrLf & vbCrLf, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Question)
                        If XX = MsgBoxResult.Retry Then
                            Continue Do
                        End If
                        End
                    End If
                    Throw
                End Try
            Loop
            w.WriteLine("@echo off")
            w.WriteLine("")

            ' Update.cmd calls the updater scripts by bare name, so cmd looks for them in its
            ' current folder when it runs.
            w.WriteLine("    Call update_Normal.cmd")
            If NumBad = 0 Then
                w.WriteLine("    Call update_LDR.cmd")
            End If
            w.WriteLine("    echo.")
            w.WriteLine("    echo.")
            w.WriteLine("    echo.")
            w.WriteLine("    echo ****************************************************")

            w.WriteLine("    echo          Press any key to reboot")
            ' The output of pause is sent to nul, so only the echoed line asks for the keypress.
            w.WriteLine("    pause                                >nul")
            ' Update.cmd restarts the machine right after the keypress.
            w.WriteLine("    shutdown -r -t 0")
            w.Close()
            Updaterneu = True

' All script paths meet here. The output dialog is shown again with only Cancel active, so the
' user can look at the result.
SeitenEndeA:
            getout.CANCEL_Button.Enabled = True
            getout.CANCEL_Button.Visible = True
            getout.OK_Button.Enabled = False
            getout.OK_Button.Visible = False

            getop1.Visible = False
            getop2.Visible = False
            getout.Visible = False
            getout.ShowDialog()

            getop1.Visible = False
            getop2.Visible = False
            getout.Visible = False

            ' If no script was created there is nothing to report. Otherwise the list of created
            ' scripts is shown in the error dialog, switched to info mode.
            If Not Removerneu And Not Copierneu And Not Updaterneu Then
                GoTo Programmende
            End If

            ' The error dialog is reused as an info box: its caption and label are switched, and
            ' Fehler is rebuilt as a list of the created scripts.
            Fehler = ""
            ErrFrm.Testlauf.Text = "INFO"
            ErrFrm.Text = "Info Message"

            If Removerneu Then
                Fehler += vbCrLf & "<Remove_OLD.cmd>           created"
                Fehler += vbCrLf & "                       Use this file to remove old packages!"
                Fehler += vbCrLf
            End If

            If Copierneu Then
                Fehler += vbCrLf & "<Copy_Files_2_add.cmd>  created"
                Fehler += vbCrLf & "                       Use this file to copy updates from a repo to an update directory!"
                Fehler += vbCrLf
            End If

            If Updaterneu Then
                Fehler += vbCrLf & "<Update.cmd>                        created"
                Fehler += vbCrLf & "                       Use this file to update your system!"
                Fehler += vbCrLf
            End If
            ' The info text goes through the same display block as errors, which ends the program
            ' afterwards.
            GoTo Fehler_Anzeigen

' Reached on every cancel.
Programmende:
            ' The RTM warning appears even when the user cancels.
            If RTM_FILES_FOUND Then GoTo RTM_Warnung
            End

' Shared exit: shows Fehler in the dialog, then ends. Every error path and the info message arrive
' here.
Fehler_Anzeigen:
            ErrFrm.Label1.Text = Fehler
            ErrFrm.ShowDialog()
            End

Datei_not_found:
            Fehler = "Input File " & Dateiname & " not found!"
            GoTo Fehler_Anzeigen

Datei_empty:
            Fehler = "Input File " & Dateiname & " is empty!"
            GoTo Fehler_Anzeigen

' Reached only from Programmende, when RTM files were found.
RTM_Warnung:
            Fehler = vbCrLf & "You did not run "
            Fehler += vbCrLf
            Fehler += vbCrLf & "          'DISM.exe /online /Cleanup-Image /spsuperseded /hidesp'"
            Fehler += vbCrLf
            Fehler += vbCrLf & "to remove old superseded RTM updates"
            Fehler += vbCrLf
            Fehler += vbCrLf & "Please do this first!"

            If Not RTM_FILES_FOUND Then
                GoTo Fehler_Anzeigen
            End If
            ' The caption marks the dialog as a warning instead of an error.
            ErrFrm.Testlauf.Text = "!! WARNING !!"
            GoTo Fehler_Anzeigen

        Catch ex As Exception
            ' Err is filled from the caught exception, so its number and description describe the
            ' failure.
            Fehler = "FATAL ERROR : " & Err.Number & vbCrLf & vbCrLf & Err.Description
            ErrFrm.Label1.Text = Fehler
            ErrFrm.ShowDialog()
            ' Exit Sub still runs the Finally block, whose End stops the application, as it does
            ' on every other path through Main.
            Exit Sub
        Finally
            End
        End Try

    End Sub

End Module

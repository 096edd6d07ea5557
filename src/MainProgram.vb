' Holds the program's shared state as public module fields: version text, option flags,
' per-category update lists kept as fixed-size arrays next to their counts, flags for installed
' components and the foundation type, edition constants, dialog button results and three option
' objects. Any code in the project reads and writes these fields directly, so a value set by one
' routine is seen by every other. Nothing here resets or locks the fields. As a Partial Module,
' its members are merged with any other declaration of MainProgram.
Partial Module MainProgram
    Public Melnetia_Update_List_version As String = "Update 2012-03-17"
    Public Version0 As Version
    Public Pack0 As Package

    Public NumberOfOldUpdates As Integer = 0
    ''' <summary>
    ''' In VB the number in parentheses is the upper index, so OldUpdatesThatApply has 301 slots (0
    ''' to 300). Writing at index 301 or above throws IndexOutOfRangeException.
    ''' </summary>
    Public OldUpdatesThatApply(300) As Long
    Public AnzSuperseded As Integer = 0
    ''' <summary>
    ''' Under the same bound rule, Superseded has 601 Super entries, indices 0 to 600.
    ''' </summary>
    Public Superseded(600) As Super
    Public AnzUpdateLinks As Integer = 0
    ''' <summary>
    ''' Update_Link has 1001 slots, indices 0 to 1000.
    ''' </summary>
    Public Update_Link(1000) As Update_links

    Public NumberOfSpezi As Integer = 0
    ''' <summary>
    ''' PackSpezi has 49 slots, indices 0 to 48.
    ''' </summary>
    Public PackSpezi(48) As Package

    Public NumberOfUpdates_included_in_SP1 As Integer = 0
    ''' <summary>
    ''' The SP1 and RTM lists each have 1001 Long slots, while the GDR and LDR keep lists below have
    ''' 101 slots each.
    ''' </summary>
    Public Updates_included_in_SP1(1000) As Long
    Public NumberOfUpdates_for_RTM As Integer = 0
    Public Updates_for_RTM(1000) As Long
    Public NumberOfGDR_Updates_to_Keep As Integer = 0
    Public GDR_Updates_to_Keep(100) As Long
    Public NumberOfLDR_Updates_to_Keep As Integer = 0
    Public LDR_Updates_to_Keep(100) As Long

    ''' <summary>
    ''' Counts from here on have no initializer but still start at 0, the Integer default.
    ''' </summary>
    Public NumberOfBeta_updates As Integer
    ''' <summary>
    ''' Each list of this kind has 101 Long slots, indices 0 to 100.
    ''' </summary>
    Public Beta_Updates(100) As Long
    Public NumberOfIE8_updates As Integer
    Public IE8_Updates(100) As Long
    Public NumberOfIE9_updates As Integer
    Public IE9_Updates(100) As Long
    Public NumberOfRSAT_updates As Integer
    Public RSAT_Updates(100) As Long
    Public NumberOfADLDS_updates As Integer
    Public ADLDS_Updates(100) As Long
    Public NumberOfVPC_updates As Integer
    Public VPC_Updates(100) As Long
    Public NumberOfWIF_updates As Integer
    Public WIF_Updates(100) As Long
    Public NumberOfWUA_updates As Integer
    Public WUA_Updates(100) As Long
    Public NumberOfEmbedded_updates As Integer
    Public Embedded_Updates(100) As Long

    Public NumberOfOther_Addition_updates As Integer
    ''' <summary>
    ''' Stores KB_and_Name entries rather than plain Long values, as BPA_Updates does.
    ''' </summary>
    Public Other_Addition_Updates(100) As KB_and_Name

    Public NumberOfCluster_updates As Integer
    Public Cluster_Updates(100) As Long
    Public NumberOfMediaServer_updates As Integer
    Public MediaServer_Updates(100) As Long
    Public NumberOfremoteFX_updates As Integer
    Public remoteFX_Updates(100) As Long

    Public NumberOfwmp_Network_sharing_updates As Integer
    Public wmp_Network_sharing_Updates(100) As Long

    Public NumberOfHyperV_updates As Integer
    Public HyperV_Updates(100) As Long

    Public NumberOfADFS_updates As Integer
    Public ADFS_Updates(100) As Long

    Public NumberOfBPA_updates As Integer
    Public BPA_Updates(100) As KB_and_Name

    Public NumberOfDriver_updates As Integer
    Public Driver_Updates(100) As Long
    Public NumberOfIIS_updates As Integer
    Public IIS_Updates(100) As Long
    Public NumberOfNFS_updates As Integer
    Public NFS_Updates(100) As Long
    Public NumberOfMSMQ_updates As Integer
    Public MSMQ_Updates(100) As Long
    Public NumberOfSNMP_updates As Integer
    Public SNMP_Updates(100) As Long
    Public NumberOfSUA_updates As Integer
    Public SUA_Updates(100) As Long

    Public NumberOfGroupP_updates As Integer
    Public GroupP_Updates(100) As Long
    Public NumberOfVMdriver_updates As Integer
    Public VMdriver_Updates(100) As Long

    ''' <summary>
    ''' Because this is a Const, any test of it is settled at compile time, and changing it needs a
    ''' rebuild.
    ''' </summary>
    Private Const KB2533552isSuperseded As Boolean = False

    'BRITENIX 2011
    '-----------------
    Public TYPEN(100) As BRITENIX_TYPE
    ''' <summary>
    ''' These are four private Integer tables of 101 slots each, reachable only from code inside
    ''' MainProgram.
    ''' </summary>
    Private Counters_in(100) As Integer
    Private Counters_new(100) As Integer
    Private Counters_remove(100) As Integer
    Private Counters_ADD(100) As Integer

    '-------------------------------------------------------------------------------------
    Public MelnetiaMediaFire As String = "http://updates.example/download"

    ''' <summary>
    ''' Declared Long, unlike the other counts, which are Integer.
    ''' </summary>
    Public NumberOfUpdatesToRemove As Long = 0
    Public Check_for_superseded As Boolean = True
    Public Check_for_GDR_if_LDR_present As Boolean = False
    Public Open_in_Excel_possible As Boolean = False
    Public Open_in_Notepad_possible As Boolean = False

    '----------------------------------------------------------------------------
    Public FoundationTypeInp As Integer = 0
    ''' <summary>
    ''' These flags start False, so each one stays unset until some routine assigns it.
    ''' </summary>
    Public Foundation_is_Server As Boolean = False
    Public Foundation_is_Client As Boolean = False
    Public Foundation_is_x86 As Boolean = False
    Public Foundation_is_x64 As Boolean = False
    Public Foundation_is_Embedded As Boolean = False
    Public Foundation_is_Domain_Controller_Possible As Boolean = False
    Public Foundation_is_WMP_Possible As Boolean = False

    Public IE9_is_installed As Boolean = False
    Public RSAT_is_installed As Boolean = False
    Public ADLDS_is_installed As Boolean = False
    Public VPC_is_installed As Boolean = False
    Public WIF_is_installed As Boolean = False
    Public WUA_is_installed As Boolean = False

    Public Other_Addition_is_installed As Boolean = False
    Public Other_Addition_Txt As String = ""

    Public SystemReadiness_is_installed As Boolean = False
    Public WinHelp_is_installed As Boolean = False
    Public Fmapi_is_installed As Boolean = False
    Public MSAgent_is_installed As Boolean = False
    Public NTBackup_is_installed As Boolean = False
    Public BrowserChoice_is_installed As Boolean = False
    Public AMDCoreParking_is_installed As Boolean = False
    Public WindowsActivation_is_installed As Boolean = False
    Public WinMan_is_installed As Boolean = False
    Public ClientBPA_is_installed As Boolean = False

    Public ServerAddition_is_installed As Boolean = False
    Public ADFS_is_installed As Boolean = False
    Public MediaServer_is_installed As Boolean = False
    Public ServerBPA_is_installed As Boolean = False
    Public ServerBPA_Txt As String = ""

    Public RTM_FILES_FOUND As Boolean = False

    Public Install_time_length_of_input_file As Integer

    '----------------------------------------------------------------------------
    Public WinType(WHS2011) As String
    Public anztyps As Integer = 0
    '----------------------------------------------------------------------------

#Region "BRITENIX TYP Const."
    ''' <summary>
    ''' The edition constants start at 1 and each value is distinct. Adding one past 12 also means
    ''' raising WinType's bound, which is tied to WHS2011.
    ''' </summary>
    Public Const W2008R2 = 1
    Public Const W2008R2CORE = 2
    Public Const W7x64 = 3
    Public Const W7x86 = 4
    Public Const WMS2011 = 5
    Public Const W7Ex64 = 6
    Public Const W7Ex86 = 7
    Public Const W7Ex64I = 8
    Public Const W7Ex86I = 9
    Public Const SBS2011 As Integer = 10
    Public Const WSS2008 As Integer = 11
    Public Const WHS2011 As Integer = 12

#End Region

#Region "Spezi const."
    Public Const ServerAdditions = "ServerAdditions"
#End Region

    ' -------------------------------------------------------------------------
    Public CancelClicked As Boolean
    Public OKClicked As Boolean
    Public JaClicked As Boolean
    Public NeinClicked As Boolean
    ' -------------------------------------------------------------------------
    Public getop1 As Get_Check_Options1 = New Get_Check_Options1
    Public getop2 As Get_Check_Options2 = New Get_Check_Options2
    Public getout As Get_Output_Options = New Get_Output_Options
    ' -------------------------------------------------------------------------
End Module

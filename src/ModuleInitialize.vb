' Holds the program's shared state as public module fields and sets up the title and version used
' in dialogs and log headers. Host, user and process names are read when the fields are first
' initialised. Initialize then fixes the title and version, builds DialogTitle, and hands over to
' StartParameterAcquisition, which fills the path fields and flags from the command line.
' DialogTitle must be set before that call, because argument handling shows it in message boxes
' and the error log writes it as its header.
Imports Microsoft.Win32

Module ModuleInitialize
    Public HelpMessage As String
    Public RegistryKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Read once, at field initialisation, from the DNS host name; it becomes part of the error log
    ''' file name.
    ''' </summary>
    Public ComputerName As String = System.Net.Dns.GetHostName
    ''' <summary>
    ''' Comes from the UserName environment variable and is Nothing when that variable is unset.
    ''' </summary>
    Public UserName As String = System.Environment.GetEnvironmentVariable("UserName")
    Public ProgramName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName & ".exe"
    Public ProgramTitle As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName  'プログラムの表題
    Public ProgramVersion As String = ""
    Public DialogTitle As String = ""
    Public DialogTitlePrefix As String = ""
    Public DialogMessage As String = ""
    Public DialogAnswer As Integer = 0
    Public DebugModeFlag As Boolean = False
    Public ExecutePathFileName As String = ""
    Public ExecutePathName As String = ""
    Public ExecuteFileName As String = ""
    Public ExecuteBaseName As String = ""
    ''' <summary>
    ''' Computed from the process name when the fields are first initialised, so it does not pick up
    ''' the title that Initialize assigns later.
    ''' </summary>
    Public ManualFileName As String = ProgramTitle & "_Manual.pdf"

    Public UserConfigPathFile As String = ""
    Public FormSettingShowFlag As Boolean = False
    Public ButtonAdminFlag As Boolean = False
    Public ButtonGuideFlag As Boolean = False
    Public ExcelInstallFlag As Boolean = False
    Public DisplaySizeNoCheckFlag As Boolean = False
    Public WindowLimitXMin As Integer = 0
    Public WindowLimitYMin As Integer = 0
    Public ScreenCount As Integer = 0
    Public ScreenMax As Integer = 9
    ''' <summary>
    ''' VB array bounds are inclusive, so this is 10 by 5 elements: rows 0 to ScreenMax and columns
    ''' 0 to 4.
    ''' </summary>
    Public ScreenData(ScreenMax, 4) As Integer
    Public LogOutFlag As Boolean = False
    Public LogDisplayOutFlag As Boolean = False
    Public CommandLineArgumentAll As String = ""
    Public ConfigBaseName As String = ""
    Public ResolutionPathName As String = ""
    Public RunName As String = ""
    Public RegistryData As String = ""
    Public ImageSavePathName As String = ""
    Public ImageSaveFileName As String = ""
    Public IntervalTime As String = ""
    Public ScreenWidth1 As Integer = 0
    Public ScreenHeight1 As Integer = 0
    Public HiddenFlag As Boolean = False
    Public TopMostFlag As Boolean = False
    Public ShadowRemoveFlag As Boolean = False
    Public ConstantInterruptFlag As Boolean = True
    Public IntervalCount As Integer = 0
    Public DisplayArrangement As String = "H2"

    Public Sub Initialize(CallModule As String)
        Dim ModuleName As String = Reflection.MethodBase.GetCurrentMethod.Name
        ' Replaces the process-name default; names built from ProgramTitle after this point use
        ' this value.
        ProgramTitle = "VelteRio"
        ProgramVersion = "Ver 0.00  2023-09-04  Mon  19:05:19"
        ' Each assignment overwrites the previous one, so only the last line sets the version.
        ProgramVersion = "Ver 0.30f 2025-07-20  Sun  23:31:19"
        ProgramVersion = "Ver 0.30  2025-07-20  Sun  23:31:19"
        ProgramVersion = "Ver 0.31a 2025-07-22  Tue  19:00:19"
        ProgramVersion = "Ver 0.31b 2025-07-22  Tue  21:32:19"
        ProgramVersion = "Ver 0.31c 2025-07-22  Tue  21:54:19"
        ProgramVersion = "Ver 0.31d 2025-07-24  Thu  23:04:19"
        ProgramVersion = "Ver 0.31e 2025-07-24  Thu  23:54:19"
        ProgramVersion = "Ver 0.31f 2025-07-25  Fri  21:10:19"
        ProgramVersion = "Ver 0.31g 2025-07-25  Fri  23:44:19"
        ProgramVersion = "Ver 0.31h 2025-07-26  Sat  14:09:19"
        ProgramVersion = "Ver 0.31i 2025-07-26  Sat  14:57:19"
        ProgramVersion = "Ver 0.31j 2025-07-26  Sat  18:16:19"
        ProgramVersion = "Ver 0.31k 2025-07-26  Sat  18:22:19"
        ProgramVersion = "Ver 0.31l 2025-07-26  Sat  18:47:19"
        ProgramVersion = "Ver 0.31m 2025-07-26  Sat  21:13:19"
        ProgramVersion = "Ver 0.31n 2025-07-26  Sat  23:28:19"
        ProgramVersion = "Ver 0.32  2025-07-27  Sun  00:30:19"
        ProgramVersion = "Ver 0.32a 2025-07-27  Sun  01:45:19"
        ProgramVersion = "Ver 0.32b 2025-07-27  Sun  11:31:19"
        ProgramVersion = "Ver 0.32c 2025-07-27  Sun  11:57:19"
        ProgramVersion = "Ver 0.32d 2025-07-27  Sun  13:23:19"
        ProgramVersion = "Ver 0.33  2025-07-27  Sun  12:43:19"
        ProgramVersion = "Ver 0.33a 2025-07-27  Sun  13:47:19"
        ProgramVersion = "Ver 0.33b 2025-07-27  Sun  14:51:19"
        ProgramVersion = "Ver 0.33c 2025-07-27  Sun  17:18:19"
        ProgramVersion = "Ver 0.33d 2025-07-27  Sun  18:02:19"
        ProgramVersion = "Ver 0.33e 2025-07-27  Sun  18:32:19"
        ProgramVersion = "Ver 0.33f 2025-07-27  Sun  19:07:19"
        ProgramVersion = "Ver 0.33g 2025-07-27  Sun  21:08:19"
        ProgramVersion = "Ver 0.33h 2025-07-27  Sun  21:16:19"
        ' Overwrites the ninth character, the letter suffix, with a space: "Ver 0.33h" becomes
        ' "Ver 0.33 ", so the nine characters taken for DialogTitle carry no suffix.
        Mid(ProgramVersion, 9, 1) = " "
        DialogTitle = DialogTitlePrefix & ProgramName & "  " & Left(ProgramVersion, 9)
        StartParameterAcquisition(ModuleName)
    End Sub

End Module

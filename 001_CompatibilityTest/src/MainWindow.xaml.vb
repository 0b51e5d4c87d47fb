' Runs a one-shot diagnostic of the machine the monitored application is installed on, printing
' every finding into the txbOutput text box and logging failures through log4net. btnStart_Click
' resets the window's state fields and calls Init to rebuild the OS, path and license facts. It
' then walks fixed sections in order: environment, group membership, installed software,
' configured ports, file-system permissions, the local database, processes with their netstat
' sockets, and TCP reachability of configured host/port pairs. Most checks query WMI, run
' netstat.exe or wmic.exe through RunProcess, or touch files under paths that DeterminePaths and
' GetDirectory_AllUsers store in shared fields for later sections. All text reaches the box
' through write and writeln, and a separate button zips the log files and the saved output into a
' file chosen in a save dialog.
Imports System.Windows
Imports System.Management
Imports log4net
Imports CompatibilityTest.NetSim
Imports System.Text
Imports System.ServiceProcess
Imports System.Globalization
Imports System.IO.Packaging
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading
Imports NavigatorDataUtil
Imports System.Windows.Threading
Imports System.Windows.Controls
Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports System.Security

Public Class Window2

    Private Delegate Sub DisplayDelegate(ByVal [text] As String, ByVal omitNewLine As Boolean)
    ''' <summary>
    ''' Unanchored, so an entry only needs some run of word characters or dots, then a colon, then
    ''' digits somewhere inside it; "server1:8080" passes, while "server1" and ":80" do not.
    ''' </summary>
    Dim _reHostAndPort As Regex = New Regex("[\w\.]+:[\d]+")
    Private Delegate Sub StartWindowsService(ByVal abbrevieatedServiceName As String)

    ''' <summary>
    ''' IOTest only creates, writes and deletes a path whose lowercased text contains this name; any
    ''' other path is just read, so the constant itself has to stay lowercase to ever match.
    ''' </summary>
    Private Const PERMISSIONS_TESTFILE As String = "compattest.txt"
    Private Const NETSTAT_RESULT_COLS As Integer = 5  ' The expected number of "columns" in a row from netstat results.

    ''' <summary>
    ''' Shared, so these paths are common to every Window2 instance; btnStart_Click blanks them and
    ''' DeterminePaths fills them again on each run.
    ''' </summary>
    Private Shared _nsInstallRoot As String = ""
    Private Shared _allUsersRoot As String = ""
    Private Shared _navigatorFilesPath As String = ""
    Private Shared _netSimTempPath As String = ""

    ''' <summary>
    ''' Per-run results and handles; btnStart_Click resets most of them before each test so a second
    ''' run starts from the same state as the first.
    ''' </summary>
    Private _servicesOk As Boolean = False
    Private _winType As WindowsType = WindowsType.None
    Private _winFullName As String = ""
    Private _processorCount As Integer = 0
    Private _isNetSimRunning As Boolean = False
    Private _winBitMode As WindowsBitMode = WindowsBitMode.None
    ''' <summary>
    ''' Nothing until NewGateway runs; btnStart_Click calls Shutdown and Window2_Closing sends
    ''' SHUTDOWN only when it is set.
    ''' </summary>
    Private _gateway As NetSim.NetSimGateway = Nothing
    Private _logger As ILog = Nothing
    ''' <summary>
    ''' Set by StartNetSim and cleared again when the gateway reports TERMINATED.
    ''' </summary>
    Private _procNSE As Process = Nothing
    Private _servCont As ServiceController = Nothing
    Private _nsTerminated As Boolean = False
    Private _antivirusSoftwareFound As Boolean = False
    Private _firewallSoftwareFound As Boolean = False
    ''' <summary>
    ''' Set by an IAMALIVE message from the gateway and cleared at the start of each test.
    ''' </summary>
    Private _nsResponded As Boolean = False
    Private _tmrResponse As DispatcherTimer = Nothing
    Private _responseTickCount As Integer = 0
    Private _doneWaiting As Boolean = False
    Private _licenseMode As LicenseModeType = LicenseModeType.None
    ''' <summary>
    ''' Stay -1 until DeterminePorts reads Setup.ini; they are not reset between runs, so a failed
    ''' read keeps whatever an earlier run stored.
    ''' </summary>
    Private _navigatorPort As Integer = -1
    Private _nsEnginePort As Integer = -1
    Private _sdmPort As Integer = -1
    Private _vpnClientPort As Integer = -1
    ''' <summary>
    ''' Filled by DeterminePaths from the first four backslash-separated parts of the found install
    ''' root; _companyName and _softwareName then build the Setup.ini, log and data paths under the
    ''' all-users root.
    ''' </summary>
    Private _drive As String = ""  ' "C:\"
    Private _dirPFInstall As String = ""  '"/Program Files/"
    Private _companyName As String = ""  '"/Selnero Software/"
    Private _softwareName As String = ""  '"NetSim/"
    ''' <summary>
    ''' Replaced on every Init call; its FileOk handler does the actual packaging once the user
    ''' accepts a file name.
    ''' </summary>
    Private _sfdNetSimLog As SaveFileDialog = Nothing
    ''' <summary>
    ''' Set only at the end of btnStart_Click and never cleared, so btnPackageLogs_Click stops
    ''' asking for confirmation after the first completed run.
    ''' </summary>
    Private _testFinished As Boolean = False


    Private Enum LicenseModeType
        None = 0
        SingleUser = 1
        LicenseServer = 2
    End Enum

    ''' <summary>
    ''' GetWinVer leaves the value at None when the OS name matches none of the three checks, and
    ''' Software then lists nothing.
    ''' </summary>
    Private Enum WindowsType
        None = 0
        XP = 1
        Vista = 2
        Win7 = 3
    End Enum

    ''' <summary>
    ''' Derived from IntPtr.Size by GetWinBitMode.
    ''' </summary>
    Private Enum WindowsBitMode
        None = 0
        x32 = 1
        x64 = 2
    End Enum

    Const LOGON32_PROVIDER_DEFAULT As Integer = 0
    Const LOGON32_LOGON_INTERACTIVE As Integer = 2

    Private Declare Auto Function LogonUser Lib "advapi32.dll" (ByVal lpszUsername As String, _
            ByVal lpszDomain As String, _
            ByVal lpszPassword As String, _
            ByVal dwLogonType As Integer, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Boolean


    ''' <summary>
    ''' Init runs here so logging, paths and license mode are ready before any button is clicked;
    ''' btnStart_Click runs it again at the start of each test.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Init()
    End Sub

    Private Sub Init()
        Try
            ' Loads the log4net configuration from the application config before the named logger
            ' is fetched, so the logger picks up its configured appender.
            Config.XmlConfigurator.Configure()
            _logger = LogManager.GetLogger("CompatibilityTest_LogFileAppender")
            _logger.Info(Environment.NewLine & " * * * Starting Compatibility Test * * * ")
            ' A new dialog per call means the FileOk handler is attached once per dialog instead
            ' of piling up on repeated Init calls.
            _sfdNetSimLog = New SaveFileDialog()
            _sfdNetSimLog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            _sfdNetSimLog.Filter = "All Files(*.*)|*.*"

            AddHandler _sfdNetSimLog.FileOk, AddressOf sfdNetSimLog_FileOk


            ' The application-ports button stays hidden unless the DisplayAppPortsButton setting
            ' is true.
            If My.Settings.DisplayAppPortsButton = True Then
                btnApplicationPorts.Visibility = Visibility.Visible
            End If

            ' Order matters: DeterminePaths must run before anything that reads _nsInstallRoot or
            ' the path-part fields, such as DeterminePorts, Database and the log packaging.
            _winBitMode = GetWinBitMode()
            GetWinVer()
            DeterminePaths()
            Dim licenseModeString As String = LicenseMode()
            ' Any value other than "licenseserver" after trimming and lowercasing, including the
            ' result of a failed lookup in LicenseMode, selects single-user mode.
            If licenseModeString.ToLower.Trim() = "licenseserver" Then
                _licenseMode = LicenseModeType.LicenseServer
                writeln("License Mode: License Server")
            Else
                _licenseMode = LicenseModeType.SingleUser
                writeln("License Mode: Single User")
            End If
            writeln("NetSim install root : '" & _nsInstallRoot & "'")

        Catch ex As Exception
            _logger.Error("Init(): " & ex.ToString)
        End Try
    End Sub


    Private Sub DeterminePorts()
        Dim navPort As String = ""
        Dim pathSetupini As String = ""
        Dim iniSetup As IniReader = Nothing
        Try

            ' Get the install .ini 
            pathSetupini = _allUsersRoot & "\" & _companyName & "\" & _softwareName & "\Setup.ini"

            If Not File.Exists(pathSetupini) Then
                _logger.Error("Computed file path '" & pathSetupini & "' does not exist.")
                Return
            End If

            iniSetup = New IniReader(pathSetupini)
            ' CInt of an empty or non-numeric value throws; the Catch logs it and every port after
            ' the failing one keeps its earlier value, e.g. a missing sdm key leaves both _sdmPort
            ' and _vpnClientPort untouched.
            _navigatorPort = CInt(iniSetup.ReadString("portnumbers", "navigator", ""))
            _nsEnginePort = CInt(iniSetup.ReadString("portnumbers", "netsim_engine", ""))
            _sdmPort = CInt(iniSetup.ReadString("portnumbers", "sdm", ""))
            _vpnClientPort = CInt(iniSetup.ReadString("portnumbers", "vpn_client", ""))

            writeln("  - NetSim : " & _navigatorPort)
            writeln("  - NetSim Engine : " & _nsEnginePort)
            writeln("  - SDM : " & _sdmPort)
            writeln("  - VPN Client : " & _vpnClientPort)


        Catch ex As Exception
            _logger.Error("DeterminePorts(): " & ex.ToString)
        End Try
    End Sub

    Private Sub btnStart_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Dim pattern As String = String.Empty
        Dim sbAllProcesses As String = String.Empty
        Dim notEmptyPattern As String = String.Empty
        Dim filesToRead As String = PERMISSIONS_TESTFILE
        Dim toplevelDirFull As String = ""  ' C:\Program Files\Selnero Software\NetSim\
        Dim companyDirFull As String = ""   ' C:\Program Files\Selnero Software\
        Dim userAccountPlatform As Boolean = False
        Dim sbAll As StringBuilder

        txbOutput.Clear()

        ' Clears the results of any previous run; an open gateway is shut down first so the engine
        ' process it talks to is asked to close and, failing that, killed.
        _servicesOk = False
        _winType = WindowsType.None
        _winFullName = ""
        _processorCount = 0
        _isNetSimRunning = False
        _winBitMode = WindowsBitMode.None
        If _gateway IsNot Nothing Then Shutdown()
        _gateway = Nothing
        _procNSE = Nothing
        _servCont = Nothing
        _nsInstallRoot = ""
        _allUsersRoot = ""
        _navigatorFilesPath = ""
        _netSimTempPath = ""
        _nsTerminated = False
        _antivirusSoftwareFound = False
        _firewallSoftwareFound = False
        _nsResponded = False
        _doneWaiting = False

        ' This only looks for a process named "navigator" (see IsNetSimRunning). Answering No
        ' cancels the run after only the paths are rebuilt.
        If Not IsNetSimRunning() Then
            Dim message As MessageBoxResult = MessageBoxResult.No
            message = MessageBox.Show("Please start NetSim before running the test in order to get complete test results." & Environment.NewLine & "Technical support can perform the best troubleshooting with complete test results. " & Environment.NewLine & "When testing is complete, you should restart NetSim for normal use." & Environment.NewLine & Environment.NewLine & "Proceed with testing anyways?", "Selnero Software, LLC", MessageBoxButton.YesNo)
            If (message <> MessageBoxResult.Yes) Then
                DeterminePaths()
                Return
            End If
        End If


        ' Init re-derives bit mode, OS version, paths and license mode after the reset above and
        ' writes them at the top of the new output.
        Me.Init()

        writeln(Date.UtcNow() & " UTC - Starting test.  Wait for the message ' Finished!' to appear at the bottom...")

        writeln("")
        writeln("")
        writeln(" * * * Environment * * * ")
        writeln(Me.EnvironmentInfo)

        '//////////////////////////////////////////////////////////////////////////////////////////
        writeln("")
        writeln(" * * * Group Membership * * * ")

        Try
            Dim account As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name
            Dim group As String = "Administrators"
            Dim domain As String = My.Computer.Name

            Dim parts() As String = Nothing
            If account.Contains("\") Then
                parts = account.Split({"\"c}, StringSplitOptions.RemoveEmptyEntries)
                account = parts(1)
            End If

            Dim isMem As Boolean = IsMember(account, group, domain, "")
            writeln("  - '" & account & "' is a member of '" & group & "' on '" & domain & "'?: " & isMem)

            writeln("")
            writeln(CurrentUserGroups)

        Catch ex As Exception
            _logger.Error("btnStart_Click(1): " & ex.ToString)
        End Try

        '//////////////////////////////////////////////////////////////////////////////////////////
        writeln("")
        writeln(" * * * Software * * * ")

        Try
            writeln("  - Firewall : ")
            writeln(FirewallCheck())


            writeln("  - Anti-Virus : ")
            writeln(AntivirusCheck())
            writeln("  - Other : ")
            writeln(Software())
        Catch ex As Exception
            _logger.Error("btnStart_Click(2): " & ex.ToString)
        End Try

        writeln("")
        writeln(" * * * Configured Ports * * * ")
        DeterminePorts()

        '//////////////////////////////////////////////////////////////////////////////////////////
        writeln("")
        writeln(" * * * File System * * * ")
        Dim ioList As New List(Of String)
        Dim sbIOPath As String = String.Empty
        Dim grpMemPath As String = ""
        Dim dirAppData As String = ""
        Dim instPath As String = ""
        Dim mscon43StdPath As String = ""
        Dim mscon43LsPath As String = ""
        Dim directoryExists As Boolean = False
        Dim file1Create As Boolean = False
        Dim file2Create As Boolean = False
        Dim file3Create As Boolean = False
        Dim fileReadable As Boolean = False
        Dim fileDeletable As Boolean = False


        Try
            ' Each probe path ends in the test file name, so IOTest creates, reads and deletes it
            ' in turn. If ALLUSERSPROFILE is not set, GetDirectory_Temp throws here and none of
            ' the paths in this section is tested.
            grpMemPath = GetDirectory_AllUsers() & "\Selnero Software\Navigator\" & PERMISSIONS_TESTFILE
            sbIOPath = GetDirectory_Temp() & "\" & PERMISSIONS_TESTFILE
            instPath = _nsInstallRoot & "\" & PERMISSIONS_TESTFILE
            dirAppData = GetDirectory_AllUsers() & "\Selnero Software\Selnero Netsim 8.0\" & PERMISSIONS_TESTFILE
            mscon43StdPath = _nsInstallRoot & "\mscon43.dll"
            mscon43LsPath = _nsInstallRoot & "\mscon43LS.dll"

            ioList.Add(grpMemPath)
            ioList.Add(sbIOPath)
            ioList.Add(instPath)
            ioList.Add(dirAppData)

            ' IO Test
            IOTest(ioList)
            writeln(notEmptyPattern)


        Catch ex As Exception
            _logger.Error("btnStart_Click(3): " & ex.ToString)
        End Try


        '//////////////////////////////////////////////////////////////////////////////////////////
        writeln("")
        writeln(" * * * Database * * * ")
        ' Database opens the .sdf file under _navigatorFilesPath, so it depends on DeterminePaths
        ' having found the all-users root and company part.
        writeln(Database())

        '//////////////////////////////////////////////////////////////////////////////////////////
        writeln("")
        writeln(" * * * Processes / Ports * * * ")
        ' Prints every non-excluded process sorted by name with its netstat TCP sockets listed
        ' underneath.
        ProcessesAndPorts(True)

        '//////////////////////////////////////////////////////////////////////////////////////////

        writeln("")
        writeln(" * * * Connectivity * * * ")
        Dim sList() As String
        Try
            ' HostPortPairs is a comma-separated setting; empty entries between commas are dropped
            ' before Connectivity sees them.
            sList = My.Settings.HostPortPairs.Split({","c}, System.StringSplitOptions.RemoveEmptyEntries)
            Dim hostAndPortList As New List(Of String)(sList)
            Connectivity(hostAndPortList)
        Catch ex As Exception
            _logger.Error("btnStart_Click(4): " & ex.ToString)
        End Try


        ' Reached even when sections fail, because each section catches and logs its own
        ' exceptions.
        _testFinished = True
        writeln("")
        writeln(Date.UtcNow & " UTC - Finished ! ")

    End Sub

    ''' <summary>
    ''' Reads the licensetype element of version.xml.enc in the application base directory through
    ''' CytaFen.Activation; an exception or a Nothing result becomes an empty string, which Init
    ''' treats as single-user.
    ''' </summary>
    Private Function LicenseMode() As String
        Dim licenseActivation As CytaFen.Activation
        Dim mode As String = ""
        Try
            licenseActivation = New CytaFen.Activation
            mode = licenseActivation.getVersionXmlElement(AppDomain.CurrentDomain.BaseDirectory & "version.xml.enc", "licensetype")
        Catch ex As Exception
            _logger.Error("MainWindow3.LicenseMode(): " & ex.ToString)
        End Try
        If mode Is Nothing Then mode = ""
        Return mode
    End Function

    ''' <summary>
    ''' Matches by case-insensitive substring in a fixed order, so a message containing both
    ''' SIMLOADED and TERMINATED counts only as loaded. TERMINATED clears the process handle and
    ''' sets _nsTerminated, which Shutdown reads; IAMALIVE sets _nsResponded.
    ''' </summary>
    Private Sub gateway_MessageReceived(ByVal message As String)
        If message.ToUpper.Contains("SIMLOADED") Then
            writeln("NetSim Loaded.")
            Return
        End If
        If message.ToUpper.Contains("TERMINATED") Then
            _procNSE = Nothing
            _nsTerminated = True
            Return
        End If
        If message.ToUpper.Contains("IAMALIVE") Then
            _nsResponded = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' IntPtr.Size is the pointer size of the running process: 8 gives x64, 4 gives x32, and any
    ''' other size leaves None. A 32-bit process on 64-bit Windows therefore reports x32.
    ''' </summary>
    Private Function GetWinBitMode() As WindowsBitMode
        Dim bitModeEnum As WindowsBitMode = WindowsBitMode.None
        Dim x As Integer = 0

        x = IntPtr.Size

        If x = 8 Then
            bitModeEnum = WindowsBitMode.x64
        ElseIf x = 4 Then
            bitModeEnum = WindowsBitMode.x32
        End If
        Return bitModeEnum
    End Function


    ''' <summary>
    ''' Tests the upper-cased OS full name for "XP", then "VISTA", then the digit 7; the first hit
    ''' wins, and with no hit _winType keeps its current value. Software uses the result to choose
    ''' the registry route (XP) or wmic (Vista/7).
    ''' </summary>
    Private Sub GetWinVer()
        _winFullName = My.Computer.Info.OSFullName
        If _winFullName.ToUpper.Contains("XP") Then ' Windows XP
            _winType = WindowsType.XP
        ElseIf _winFullName.ToUpper.Contains("VISTA") Then '  Windows Vista
            _winType = WindowsType.Vista
        ElseIf _winFullName.ToUpper.Contains("7") Then ' Windows 7
            _winType = WindowsType.Win7
        End If
    End Sub

    ''' <summary>
    ''' Tries Assembly.LoadFile on each listed dll in the install root; each attempt writes "Trying
    ''' to reference ..." and then SUCCEEDED, or FAILED with the exception message, on the same line
    ''' because write adds no line break. Each file has its own Try, so one failed load does not
    ''' stop the rest. Results reach the output only through writeln/write, and the returned string
    ''' is empty.
    ''' </summary>
    Private Function ReferencesCheck() As String
        Dim sb As New StringBuilder
        Dim fileList As New List(Of String)

        Dim strForAppending As String = ""

        Try
            fileList.Add("Selnero.Shared.dll")
            fileList.Add("SelneroSerialization.dll")
            fileList.Add("bosonlc.dll")
            fileList.Add("FileUpdater.dll")
            fileList.Add("ICSharpCode.SharpZipLib.dll")
            fileList.Add("LabPackUtilities.dll")
            fileList.Add("LabPackUtilities.XmlSerializers.dll")
            fileList.Add("log4net.dll")
            fileList.Add("mscon43demo.dll")
            fileList.Add("NavigatorData.dll")
            fileList.Add("nsGrade.dll")
            fileList.Add("SDMClasses.dll")
            fileList.Add("SDMSData.dll")
            fileList.Add("SocketIPC.dll")
            fileList.Add("System.Data.DataSetExtensions.dll")
            fileList.Add("System.Data.Linq.dll")
            fileList.Add("System.Data.SqlServerCe.dll")
            fileList.Add("System.Xml.Linq.dll")
            fileList.Add("TopologyFileReader.dll")
            fileList.Add("VPNClientClasses.dll")
            fileList.Add("VolumeInformation.dll")

            Dim sbTemp As StringBuilder = Nothing
            Dim oAssembly As System.Reflection.Assembly = Nothing
            Dim fileName As String = ""
            For Each item As String In fileList
                Try
                    fileName = _nsInstallRoot & "\" & item
                    writeln("Trying to reference '" & fileName & "'...")
                    oAssembly = System.Reflection.Assembly.LoadFile(fileName)

                    If oAssembly IsNot Nothing Then write("SUCCEEDED")
                Catch ex As Exception
                    write(" FAILED." & ex.Message)
                End Try
            Next
        Catch ex As Exception
            _logger.Error("ReferencesCheck(): " & ex.ToString)
        End Try

        Return sb.ToString
    End Function

    Private Function Database() As String
        Dim sb As New StringBuilder
        Dim conn As SqlCeConnection = Nothing
        Dim sConnection As String = ""
        ' Builds a SQL Server Compact connection to the .sdf file in _navigatorFilesPath and
        ' reports whether Open left it Open, plus the engine version; any failure appends
        ' "Connection error." and logs the exception.
        Dim dbLocation As String = _navigatorFilesPath & "\NavigatorData.sdf"

        Try

            conn = New SqlCeConnection("Data Source=" & dbLocation & ";Password=<database password>")
            conn.Open()
            If conn.State = ConnectionState.Open Then
                sb.AppendLine("    Connection successful.")
                sb.AppendLine("    Version: " & conn.ServerVersion)
            Else
                sb.AppendLine("    Failed to open connection.")
            End If

        Catch ex As Exception
            sb.AppendLine("    Connection error.")
            _logger.Error("Database(): " & ex.ToString)
        Finally
            conn.Close()
        End Try
        Return sb.ToString
    End Function


    Private Function EnvironmentInfo() As String
        Dim sb As New StringBuilder


        Try
            Try
                ' ServicesOk may show a dialog and try to start WMI; its result decides whether
                ' ProcessorCheck, which needs WMI, runs at all. The failure line goes straight out
                ' through writeln, so it appears above the rest of this section, which is returned
                ' as one string.
                _servicesOk = Me.ServicesOk
                _isNetSimRunning = Me.IsNetSimRunning
                sb.AppendLine("  - OSFullName: " & _winFullName)
                sb.AppendLine("  - OSPlatform: " & My.Computer.Info.OSPlatform)
                sb.AppendLine("  - OSVersion: " & My.Computer.Info.OSVersion)
                sb.AppendLine("  - Running in " & _winBitMode.ToString & " operating system.")
                sb.AppendLine("  - Physical Memory  - Available / Total: " & My.Computer.Info.AvailablePhysicalMemory & " / " & My.Computer.Info.TotalPhysicalMemory)
                sb.AppendLine("  - Virtual Memory  - Available / Total: " & My.Computer.Info.AvailableVirtualMemory & " / " & My.Computer.Info.TotalVirtualMemory)
                sb.AppendLine("  - Processor ")
                If _servicesOk Then
                    sb.AppendLine(ProcessorCheck())
                Else
                    writeln("  ! ! ! Processor check FAILED. The Windows Management Instrumentation (WMI) service was not detected or is not running. ! ! !")
                End If

                Try
                    sb.AppendLine("")
                    sb.AppendLine("  - Region / Culture ")
                    ' Samples format the current UTC time and fixed values through the current
                    ' culture: 1000000 as currency with 2 decimals and digit grouping forced on,
                    ' e.g. "$1,000,000.00" under en-US, and 98.76 with 2 decimals, no grouping and
                    ' the culture's percent symbol, e.g. "98.76%".
                    sb.AppendLine("      Culture: " & CultureInfo.CurrentCulture.ToString)
                    sb.AppendLine("      Region: " & RegionInfo.CurrentRegion.ToString)
                    sb.AppendLine("      Long Date: " & FormatDateTime(Date.UtcNow, DateFormat.LongDate))
                    sb.AppendLine("      Short Date: " & FormatDateTime(Date.UtcNow, DateFormat.ShortDate))
                    sb.AppendLine("      Long Time: " & FormatDateTime(Date.UtcNow, DateFormat.LongTime))
                    sb.AppendLine("      Short Time: " & FormatDateTime(Date.UtcNow, DateFormat.ShortTime))
                    sb.AppendLine("      Currency : " & FormatCurrency(1000000, 2, TriState.UseDefault, TriState.UseDefault, TriState.True))
                    sb.AppendLine("      Percentage : " & FormatNumber(98.76, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & CultureInfo.CurrentCulture.NumberFormat.PercentSymbol)


                Catch ex As Exception
                    _logger.Error("EnvironmentInfo-Regional(): " & ex.ToString)
                End Try

            Catch ex As Exception
                _logger.Error("EnvironmentInfo(): " & ex.ToString)
            End Try
        Finally

        End Try

        Return sb.ToString
    End Function


    Private Function ProcessorCheck() As String
        Dim found As Boolean = False
        Dim sMan As String = ""
        Dim sName As String = ""
        Dim sCores As String = ""
        Dim sb As New StringBuilder
        ' "\\{0}\root\cimv2" did NOT return complete results on Server 2008 SP2
        Dim wmiPath As String = "\\./root/cimv2"
        Try
            ' Every Win32_Processor instance sets found and overwrites the three strings, so on a
            ' multi-socket machine the last processor listed is the one reported. An empty
            ' NumberOfCores falls back to Environment.ProcessorCount, the logical processor count.
            Dim searcher As New Management.ManagementObjectSearcher(wmiPath, "SELECT * FROM Win32_Processor")
            Dim queryCollection As Management.ManagementObjectCollection = searcher.Get()
            With queryCollection
                For Each m As Management.ManagementObject In queryCollection
                    found = True
                    For Each p As Management.PropertyData In m.Properties
                        If p.Name.ToLower.Trim = "manufacturer" Then sMan = CStr(p.Value)
                        If p.Name.ToLower.Trim = "name" Then sName = CStr(p.Value)
                        If p.Name.ToLower.Trim = "numberofcores" Then
                            If Not p.Value.ToString = String.Empty Then
                                sCores = CStr(p.Value)
                            Else
                                sCores = CStr(Environment.ProcessorCount)
                            End If
                        End If
                    Next
                Next

            End With
        Catch ex As Exception
            _logger.Error("ProcessorCheck(): " & ex.ToString)
        Finally
            ' The Finally writes the summary even after a WMI failure, then showing Detected False
            ' and empty fields.
            sb.AppendLine("      Detected ? : " & found)
            sb.AppendLine("      Manufacturer: " & sMan)
            sb.AppendLine("      Name: " & sName)
            sb.AppendLine("      # Cores: " & sCores)
        End Try
        Return sb.ToString
    End Function


    ''' <summary>
    ''' Creates the gateway to the engine and routes its messages to gateway_MessageReceived;
    ''' Shutdown and Window2_Closing only use _gateway after this has run.
    ''' </summary>
    Private Sub NewGateway()
        _gateway = New NetSimGateway(_logger)
        AddHandler _gateway.MessageReceived, AddressOf gateway_MessageReceived
    End Sub


    ''' <summary>
    ''' For each entry that passes _reHostAndPort, splits on the colon, takes the first part as host
    ''' and the second as port, and tries a blocking IPv4 TCP connect. Example: "server1:443"
    ''' connects to server1 on port 443 and prints Succeeded on the same line. The Finally closes
    ''' the socket after every attempt, including the success path that leaves through Continue For.
    ''' </summary>
    Private Sub Connectivity(ByVal hostPortPairs As List(Of String))
        Dim sb As New StringBuilder
        Dim socket As Net.Sockets.Socket = Nothing
        Dim ep As Net.EndPoint = Nothing
        Try
            For Each sHostPort As String In hostPortPairs
                Dim port As Integer = -1
                Dim host As String = ""
                Dim reachableHostPort As Boolean = False
                Dim parts As String()
                If _reHostAndPort.Match(sHostPort).Success = False Then
                    If sHostPort.Trim.Length > 0 Then
                        writeln("  - '" & sHostPort & "' is not a valid host/port pair.")
                    Else
                        writeln("  - Invalid host/port pair.")
                    End If
                Else
                    parts = sHostPort.Split({":"c}, StringSplitOptions.RemoveEmptyEntries)
                    host = parts(0)
                    ' Needed even after the regex passes because the match need not cover the
                    ' whole entry: "a:b:80" passes the regex, but its second part "b" is not a
                    ' number.
                    If Not Integer.TryParse(parts(1), port) Then
                        writeln("  - '" & sHostPort & "' is not a valid host/port pair.")
                        Continue For
                    End If

                    writeln("    ")
                    write("  - Connect attempt to host '" & host & "' on port " & port & ". . .")
                    Try
                        socket = New System.Net.Sockets.Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                        socket.Connect(host, port)
                        If socket.Connected = True Then
                            write("    Succeeded.")
                            Continue For
                        End If
                        write("    Failed.")
                    Catch sockExc As System.Net.Sockets.SocketException
                        _logger.Error("Connectivity - host:  " & host & " port: " & port & Environment.NewLine & sockExc.ToString)
                        writeln("    Socket failed to connect : " & sockExc.Message)
                    Catch ex As Exception
                        _logger.Error("Connectivity - host:  " & host & " port: " & port & Environment.NewLine & ex.ToString)
                        writeln("    Socket failed to connect : " & ex.Message)
                    Finally
                        If socket IsNot Nothing Then socket.Close()
                        socket = Nothing
                    End Try
                End If
            Next
        Catch ex As Exception
            _logger.Error("Connectivity(): " & ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Runs on every text change, including each write/writeln append, keeping the newest output in
    ''' view.
    ''' </summary>
    Private Sub txbOutput_TextChanged(sender As Object, e As System.Windows.Controls.TextChangedEventArgs)
        svOutput.ScrollToBottom()
    End Sub


#Region " write&writeln "
    ''' <summary>
    ''' Appends without a line break, so it continues the line begun by the last writeln.
    ''' Dispatcher.Invoke is synchronous; when called on the UI thread it runs DoDisplay directly.
    ''' </summary>
    Private Sub write(ByVal [text] As String)
        Me.Dispatcher.Invoke(DispatcherPriority.Render, New DisplayDelegate(AddressOf DoDisplay), [text], True)

    End Sub

    ''' <summary>
    ''' Puts the line break before the text, not after it, so a following write continues this same
    ''' line.
    ''' </summary>
    Private Sub writeln(ByVal [text] As String)

        Me.Dispatcher.Invoke(DispatcherPriority.Render, New DisplayDelegate(AddressOf DoDisplay), [text], False)
    End Sub


    ''' <summary>
    ''' Rebuilds the whole Text string on every call and must run on the UI thread, which write and
    ''' writeln ensure through the dispatcher.
    ''' </summary>
    Private Sub DoDisplay(ByVal [text] As String, ByVal omitNewLine As Boolean)

        If omitNewLine = True Then
            txbOutput.Text = txbOutput.Text & [text]
        Else
            txbOutput.Text = txbOutput.Text & Environment.NewLine() & [text]
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Probes six fixed candidates under Program Files and Program Files (x86), built from the
    ''' current and two older software-name settings, and takes the first existing folder as
    ''' _nsInstallRoot. The setting values are appended straight after the Program Files folder, so
    ''' they must carry their own backslashes.
    ''' </summary>
    Private Sub DeterminePaths()
        Dim paths As New Dictionary(Of String, String)
        Dim pathsList As List(Of String)
        Dim errMessage As String
        Try
            _nsInstallRoot = ""
            pathsList = New List(Of String)
            pathsList.Add("C:\Program Files" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_SoftwareName)
            pathsList.Add("C:\Program Files (x86)" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_SoftwareName)
            pathsList.Add("C:\Program Files" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_OLDCCNPSoftwareName)
            pathsList.Add("C:\Program Files (x86)" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_OLDCCNPSoftwareName)
            pathsList.Add("C:\Program Files" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_OLDCCNASoftwareName)
            pathsList.Add("C:\Program Files (x86)" & My.Settings.PathPart_CompanyName & My.Settings.PathPart_OLDCCNASoftwareName)

            For Each item As String In pathsList
                If Directory.Exists(item) Then
                    _nsInstallRoot = item
                    Exit For
                End If
            Next

            If _nsInstallRoot = String.Empty OrElse Directory.Exists(_nsInstallRoot) = False Then
                errMessage = "No install path found for NetSim, is NetSim installed?"
                _logger.Error(errMessage)
                writeln(errMessage)
            End If


            ' Splits the install root into drive, Program Files folder, company and software; e.g.
            ' "C:\Program Files (x86)\Vendor\App" gives "C:", "Program Files (x86)", "Vendor",
            ' "App". With fewer than four parts, the four fields keep their previous values.
            Dim parts() As String = Nothing
            If _nsInstallRoot IsNot Nothing AndAlso _nsInstallRoot.Trim <> String.Empty Then
                parts = _nsInstallRoot.Split({"\"c}, System.StringSplitOptions.RemoveEmptyEntries)
            End If
            If parts IsNot Nothing AndAlso parts.Length >= 4 Then
                _drive = parts(0)
                _dirPFInstall = parts(1)
                _companyName = parts(2)
                _softwareName = parts(3)
            Else
                errMessage = "Not enough path parts found for install directory.  Expected at least 4."
                writeln(errMessage)
                _logger.Error(errMessage)
            End If

            ' The all-users root and the company part together form _navigatorFilesPath, which
            ' Database, btnPackageLogs_Click and the log list depend on; an empty root exits
            ' before those paths are set, leaving them at their earlier values.
            _allUsersRoot = GetDirectory_AllUsers()
            If Directory.Exists(_allUsersRoot) = False Then
                MessageBox.Show("Unable to locate all users path '" & _allUsersRoot & "'")
            End If

            If _allUsersRoot Is Nothing OrElse _allUsersRoot.Trim = String.Empty Then
                MessageBox.Show("All Users root empty or undetermined.")
                Exit Sub
            End If
            _navigatorFilesPath = _allUsersRoot & "\" & _companyName & "\Navigator"
            _netSimTempPath = _navigatorFilesPath & "\Temp"
            If Directory.Exists(_netSimTempPath) = False Then
                MessageBox.Show("Unable to locate temp path '" & _netSimTempPath & "'")
            End If
            If Directory.Exists(_nsInstallRoot) = False Then
                MessageBox.Show("Unable to locate installed root path '" & _nsInstallRoot & "'")
            End If


        Catch ex As Exception
            _logger.Error("DeterminePaths(): " & ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' AllUsersApplicationData ends in company, product and version folders for this program; this
    ''' rebuilds it segment by segment and stops before the first segment after the root that
    ''' contains the hard-coded company word or this executable's name. With executable
    ''' CompatibilityTest, "C:\ProgramData\Vendor\CompatibilityTest\1.0" gives
    ''' "C:\ProgramData\Vendor" when Vendor lacks that word. Errors are logged and the part built so
    ''' far is returned.
    ''' </summary>
    Private Function GetDirectory_AllUsers() As String
        Dim parts() As String = Nothing
        Dim rootPart As String = Nothing
        Dim sbRetUserRoot As New StringBuilder
        Dim currentProcessName As String = ""
        Try
            currentProcessName = Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0))
            parts = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData.Split({"\"c}, StringSplitOptions.RemoveEmptyEntries)

            If parts IsNot Nothing AndAlso parts.Count > 0 Then
                Dim i As Integer = 0

                For Each part As String In parts
                    If i = 0 Then
                        rootPart = parts(0)
                        sbRetUserRoot.Append(rootPart)
                    Else
                        If part.Contains("Selnero") Or part.Contains(currentProcessName) Then Exit For
                        sbRetUserRoot.Append("\")
                        sbRetUserRoot.Append(part)
                    End If
                    i += 1
                Next
            End If
        Catch ex As Exception
            _logger.Error("GetDirectory_AllUsers(): " & ex.ToString)
        End Try
        Return sbRetUserRoot.ToString
    End Function

    ''' <summary>
    ''' Builds a temp folder under the Application Data subfolder of the ALLUSERSPROFILE environment
    ''' variable and creates it if absent, so callers can write there at once; it throws when the
    ''' variable is not set. Being Shared, it touches no instance state.
    ''' </summary>
    <Obsolete("Use GetDirectory_AppData() as a base call.")>
    Private Shared Function GetDirectory_Temp() As String

        Dim userRoot As String = System.Environment.GetEnvironmentVariable("ALLUSERSPROFILE")
        Dim tempDirPath As String = ""

        If userRoot IsNot Nothing Then
            If userRoot.Chars(userRoot.Length - 1) = "\" Then
                tempDirPath = userRoot + "\Application Data\Selnero Software\Navigator\Temp"
            Else
                tempDirPath = userRoot + "\Application Data\Selnero Software\Navigator\Temp"
            End If
        Else
            Throw New System.Exception("FileOperations.GetDirectory_Temp(): The All-Users path of the environmental variables is empty.")
        End If

        If Directory.Exists(tempDirPath) = False Then
            Directory.CreateDirectory(tempDirPath)
        End If

        Return tempDirPath
    End Function


    Private Sub btnDateTimeTest_Click(sender As Object, e As System.Windows.RoutedEventArgs)

    End Sub


#Region " MainWindow IO Tests - Yes, this should probably be moved at some point "

    ''' <summary>
    ''' Used To test reading, writing, and deleting a file. For getting group membership see IsMember();
    ''' </summary>
    ''' <param name="filePathList">Listing of file paths to test.</param>
    ''' <remarks></remarks>
    Public Sub IOTest(ByVal filePathList As List(Of String))
        ' For each path, a missing parent folder is reported and skipped; a path containing the
        ' test file name is written with a timestamp line, read back and deleted, while any other
        ' path is only read. Continue For inside Try still runs Finally, so result lines print for
        ' every path, skipped or failed, and the flags are reset there so one path's results never
        ' carry into the next.
        Dim sb As New StringBuilder
        Dim createFileCreatable As Boolean = False
        Dim canRead As Boolean = False
        Dim canDelete As Boolean = False
        Dim data() As Byte = Nothing
        Dim message As String = String.Empty

        For Each sFilePath As String In filePathList
            Try
                writeln("  - Path: '" & sFilePath & "'")
                Dim dirName As String = Path.GetDirectoryName(sFilePath)
                If Not Directory.Exists(dirName) Then
                    writeln("    Directory '" & dirName & "' does not exist or the path provided is not a valid.")
                    Continue For
                End If

                ' CRUD Test
                If sFilePath.ToLower.Contains(PERMISSIONS_TESTFILE) Then
                    File.WriteAllText(sFilePath, DateTime.Now.ToString & " This is a read/write test .")
                    createFileCreatable = File.Exists(sFilePath)
                End If

                data = File.ReadAllBytes(sFilePath)

                ' Read counts as successful only when at least one byte comes back, so an existing
                ' empty file reports Read False followed by Exists? True.
                canRead = If(data Is Nothing OrElse data.Length <= 0, False, True)

                If sFilePath.ToLower.Contains(PERMISSIONS_TESTFILE) Then
                    File.Delete(sFilePath)
                    canDelete = Not File.Exists(sFilePath)
                End If

            Catch ex As Exception
                _logger.Error("IOTest(): " & ex.ToString)
                Continue For
            Finally
                If sFilePath.ToLower.Contains(PERMISSIONS_TESTFILE) Then
                    writeln("      Create\Write : " & createFileCreatable)
                End If
                writeln("      Read : " & canRead)
                If canRead = False Then writeln("      Exists?: " & File.Exists(sFilePath))
                If sFilePath.ToLower.Contains(PERMISSIONS_TESTFILE) Then
                    writeln("      Delete : " & canDelete)
                End If

                ' Reset our placeholder variables
                createFileCreatable = False
                canRead = False
                canDelete = False
                data = Nothing
            End Try
        Next
    End Sub


#End Region


#Region " Members and Groups "

    ''' <summary>
    ''' Translates each group SID of the current token into its account name; a SID that cannot be
    ''' translated throws, and the Catch ends the list there while keeping the lines already added.
    ''' </summary>
    Function CurrentUserGroups() As String
        Dim sb As New StringBuilder
        Try
            Dim user As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
            Dim sid As System.Security.Principal.SecurityIdentifier = Nothing
            Dim ntac As System.Security.Principal.NTAccount = Nothing
            sb.AppendLine("  - Groups for user '" & user.Name & "' : ")
            For Each group As System.Security.Principal.IdentityReference In user.Groups
                sid = New System.Security.Principal.SecurityIdentifier(group.Value)
                ntac = CType(sid.Translate(GetType(System.Security.Principal.NTAccount)), System.Security.Principal.NTAccount)
                sb.AppendLine("      " & ntac.Value)
            Next
        Catch ex As Exception
            _logger.Error("CurrentUserGroups(): " & ex.ToString)
        End Try
        Return sb.ToString
    End Function

    Function AdminMembers() As String
    End Function

    ''' <summary>
    ''' Attemt to get the member(s) of a (local) group using the ManagementClasses
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GroupTest() As String
        Dim wServ As Management.ManagementScope = Nothing
        Dim mc As Management.ManagementClass = Nothing
        Dim oMOColl As Management.ManagementObjectCollection
        Dim mo As Management.ManagementObject

        Try

            ' Enumerates every Win32_GroupUser association on this machine and prints each
            ' object's paths to the console rather than the output box. After an exception the
            ' function reaches its end without a Return and so returns Nothing.
            wServ = New Management.ManagementScope("\\./root/cimv2")
            mc = New Management.ManagementClass(wServ, New Management.ManagementPath("Win32_GroupUser"), Nothing)

            oMOColl = mc.GetInstances()

            For Each mo In oMOColl
                Console.WriteLine(" ClassPath: " & mo.ClassPath.ToString & " Path: " & mo.Path.ToString & " Scope:" & mo.Scope.ToString)
            Next
            Return ""
        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
    End Function

    Private Sub GroupTest2(ByVal domainName As String, ByVal groupName As String)
        Dim m_objGroup As Management.ManagementObject

        Try
            ' Builds the WQL condition GroupComponent="Win32_Group.Domain='D',Name='G'" to select
            ' the members of one group, then prints, for each member, the text after "=" in the
            ' second comma part of its relative path together with its class.
            Dim groupComponent As New StringBuilder("GroupComponent=")
            groupComponent.Append("""")
            groupComponent.Append("Win32_Group.Domain=")
            groupComponent.Append("'")
            groupComponent.Append(domainName)
            groupComponent.Append("'")
            groupComponent.Append(",Name=")
            groupComponent.Append("'")
            groupComponent.Append(groupName)
            groupComponent.Append("'")
            groupComponent.Append("""")
            Dim groupQuery As New Management.SelectQuery("Win32_GroupUser", groupComponent.ToString())
            Dim groupSearch As New Management.ManagementObjectSearcher(groupQuery)
            Dim groupMemberCollection As Management.ManagementObjectCollection = groupSearch.Get()

            If groupMemberCollection.Count < 1 Then
                writeln("No objects found.")
                Return
            End If

            Dim groupPath As Management.ManagementPath = Nothing
            For Each m_objGroup In groupMemberCollection
                groupPath = New Management.ManagementPath(CType(m_objGroup("PartComponent"), String))
                Dim moNameArray() As String = groupPath.RelativePath.Split(",")
                writeln("Name: " & moNameArray(1).Substring(moNameArray(1).IndexOf("=") + 1).Replace("""", " ").Trim() & "  Class: " & groupPath.ClassName)

            Next m_objGroup

        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A (semi) recursive function used to determine if a user is a member of a group.
    ''' Such as user "JDoe" of Administrators on domain "MyDomain"
    ''' If a group contains other groups, it will make another pass at discovery for chain of command of group membership.  
    ''' Unbelievably only tested with 2 deep call of groups with Win7.
    ''' Has NOT been tested on Active Directory, but for now it does help determine if account running the test is "local admin" 
    ''' because group names are easier to exlude.
    ''' </summary>
    ''' <param name="user">User to determine membesrship.</param>
    ''' <param name="group">Group to test membership.</param>
    ''' <param name="domain">Try with the computer name, probably won't work with a domain at this time.</param>
    ''' <param name="indent"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsMember(ByVal user As String,
        ByVal group As String,
        ByVal domain As String,
        ByVal indent As String
        ) As Boolean

        Dim isMemberResult As Boolean = False
        Dim localDomain As String = ""
        Dim mgmntStringBuilder As StringBuilder = Nothing
        Dim groupSelectQuery As SelectQuery = Nothing
        Dim oMgmntSearch As Management.ManagementObjectSearcher = Nothing
        Dim moColl As Management.ManagementObjectCollection = Nothing

        Try

            ' An empty domain falls back to the computer name, i.e. the local account database.
            If domain.Trim = String.Empty Then
                localDomain = My.Computer.Name
            Else
                localDomain = domain
            End If

            ' This section is responsible, with each call to this function, to use the classes System.Management.ManagementObjectSearcher & System.Management.SelectQuery to return a System.Management.ManagementObjectCollection results.
            mgmntStringBuilder = New System.Text.StringBuilder("GroupComponent=")
            mgmntStringBuilder.Append("""")
            mgmntStringBuilder.Append("Win32_Group.Domain=")
            mgmntStringBuilder.Append("'")
            mgmntStringBuilder.Append(localDomain)
            mgmntStringBuilder.Append("'")
            mgmntStringBuilder.Append(",Name=")
            mgmntStringBuilder.Append("'")
            mgmntStringBuilder.Append(group)
            mgmntStringBuilder.Append("'")
            mgmntStringBuilder.Append("""")
            ' For domain PC1 and group Administrators the condition reads
            ' GroupComponent="Win32_Group.Domain='PC1',Name='Administrators'", asking WMI for
            ' every association whose group side is that group.
            groupSelectQuery = New SelectQuery("Win32_GroupUser", mgmntStringBuilder.ToString())
            oMgmntSearch = New ManagementObjectSearcher(groupSelectQuery)
            moColl = oMgmntSearch.Get()

            ' An empty result, whether the group does not exist or has no members, is reported and
            ' counts as not a member.
            If moColl.Count < 1 Then
                writeln("No objects found.")
                Return isMemberResult
            End If

            Dim groupPath As ManagementPath = Nothing
            For Each mo As ManagementObject In moColl
                ' Get a reference to the object, both from a User and a Group "POV"
                groupPath = New ManagementPath(CType(mo("PartComponent"), String))

                ' As far as I can tell, this should ONLY be either "Win32_UserAccount" or "Win32_Group".
                If groupPath.ClassName = "Win32_UserAccount" Then
                    ' Split the relative path on the ",". 
                    ' This will result in at least 2 items being returned; only the first 2 are used.
                    Dim moNameArray() As String = groupPath.RelativePath.Split(",")

                    ' For a relative path like Win32_UserAccount.Domain="PC1",Name="user1" the
                    ' second part is Name="user1"; the text after "=", with quotes turned into
                    ' spaces and trimmed, is user1, compared case-insensitively with the requested
                    ' user. A match stops the loop at once.
                    Dim userTest As String = moNameArray(1).Substring(moNameArray(1).IndexOf("=") + 1).Replace("""", " ").Trim()
                    If userTest.ToUpper <> user.ToUpper Then Continue For
                    isMemberResult = True
                    Exit For
                ElseIf groupPath.ClassName = "Win32_Group" Then


                    Dim groupNameArray() As String = groupPath.RelativePath.Split(",")
                    ' A nested group's domain and name come from the first and second comma parts
                    ' in the same way; the recursive answer is ORed in and the loop carries on,
                    ' with each level adding two spaces to indent.
                    Dim sDomain As String = groupNameArray(0).Substring(groupNameArray(0).IndexOf("=") + 1).Replace("""", " ").Trim()
                    Dim sGroup As String = groupNameArray(1).Substring(groupNameArray(1).IndexOf("=") + 1).Replace("""", " ").Trim()

                    isMemberResult = isMemberResult Or IsMember(user, sGroup, sDomain, indent & "  ")
                End If
            Next mo

        Catch ex As Exception
            _logger.Error("IsMember(): " & ex.ToString)
        End Try

        Return isMemberResult
    End Function

#End Region


#Region " Window2 Methods "

    ''' <summary>
    ''' End stops the process at once without raising Window2_Closing, so no SHUTDOWN is sent to a
    ''' connected engine.
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As RoutedEventArgs)
        End
    End Sub

    ''' <summary>
    ''' Replaces _servCont with a controller for the given service and requests a start without
    ''' waiting; ServicesOk uses that field afterwards to refresh the status.
    ''' </summary>
    Private Sub StartWinService(ByVal abbreviatedServiceName As String)
        _servCont = Nothing

        Try
            _servCont = New ServiceController(abbreviatedServiceName)
            _servCont.Start()
        Catch ex As Exception
            _logger.Error("StartWinServices(): " & ex.ToString)
        End Try
    End Sub

    Private Function ServicesOk() As Boolean
        Dim sb As New StringBuilder
        Dim retBool As Boolean = False

        Try
            ' winmgmt is the WMI service. The result reflects its state before any start attempt
            ' below, so after a successful start this call still returns False and the processor
            ' check is skipped until the next run.
            _servCont = New ServiceController("winmgmt")
            If _servCont IsNot Nothing AndAlso _servCont.Status = ServiceProcess.ServiceControllerStatus.Running Then
                retBool = True
            End If
        Catch ex As Exception
            _logger.Error("ServicesOk(): " & ex.ToString)
        Finally
            Dim result As MessageBoxResult = MessageBoxResult.None
            ' At this point, if the check failed, indicate this, and if the user wants ot restart the service, try it,
            ' let 'em know what is going on and that it might short circuit the test.
            If Not retBool Then ' Failed winmgmt service check
                result = MessageBox.Show("The Windows Management Instrumentation (WMI) service needs to be running for all tests to complete." & Environment.NewLine & "Attempt to start the service?", Title, MessageBoxButton.YesNoCancel)

                If result = MessageBoxResult.Yes Then
                    Try
                        ' Only way to get the ctrl to display the message to the user.
                        Dispatcher.Invoke(DispatcherPriority.Send, New StartWindowsService(AddressOf StartWinService), "winmgmt")
                    Catch ex As Exception
                        writeln("  " & ex.Message)
                    End Try
                    ' Seven seconds gives the service time to leave Stopped before Refresh;
                    ' StartPending also counts as success because the start may still be under
                    ' way.
                    Thread.Sleep(7000)
                    _servCont.Refresh()
                    If Not (_servCont.Status = ServiceControllerStatus.Running Or _servCont.Status = ServiceControllerStatus.StartPending) Then
                        MessageBox.Show("The attempt to start the WMI may have failed.  Try running the test again." & Environment.NewLine & "If  you still see messages regarding the WMI services, you may need to enable the service or use an account with higher permissions.", Title)
                    Else
                        MessageBox.Show("WMI services started successfully.", Title)
                    End If

                End If
            End If
        End Try
        Return retBool
    End Function

    ''' <summary>
    ''' Queries FirewallProduct in the root\SecurityCenter namespace of this machine; if the
    ''' namespace or class is missing the query throws and the summary reports Detected False. The
    ''' Details line prints the companyName value, a dash, then the displayName value, both taken
    ''' from the last product returned.
    ''' </summary>
    Private Function FirewallCheck() As String
        Dim found As Boolean = False
        Dim sAutoUpdateOn As String = ""
        Dim sProductName As String = ""
        Dim sb As New StringBuilder
        Dim wmiPath As String = String.Format("\\{0}\root\SecurityCenter", Environment.MachineName)
        Try

            Dim searcher As New Management.ManagementObjectSearcher(wmiPath, "SELECT * FROM FirewallProduct")
            Dim queryCollection As Management.ManagementObjectCollection = searcher.Get()
            With queryCollection
                For Each m As Management.ManagementObject In queryCollection
                    found = True

                    For Each p As Management.PropertyData _
                    In m.Properties
                        If p.Name.ToLower.Contains("displayname") Then sAutoUpdateOn = CStr(p.Value)
                        If p.Name.ToLower.Contains("companyname") Then sProductName = CStr(p.Value)
                    Next

                Next 'm

            End With
        Catch ex As Exception
            _logger.Error("FirewallCheck(): " & ex.ToString)
        Finally
            sb.AppendLine("      Detected ? : " & found)
            sb.AppendLine("      Details : " & sProductName & " - " & sAutoUpdateOn)
        End Try
        Return sb.ToString
    End Function


    ''' <summary>
    ''' Try to fetch results on various versions of opersting system.  NOTE: It appears (even on a 64-bit OS) entries are reading from a property file pointed
    ''' to or from the wmi providers . . .
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AntivirusCheck() As String

        ' Same shape as FirewallCheck against AntivirusProduct; in addition it sets
        ' _antivirusSoftwareFound once any returned product has at least one property.
        Dim found As Boolean = False
        Dim sAutoUpdateOn As String = ""
        Dim sProductName As String = ""
        Dim sb As New StringBuilder
        Dim wmiPath As String = String.Format("\\{0}\root\SecurityCenter", Environment.MachineName)
        Dim moColl As Management.ManagementObjectCollection = Nothing

        Try

            Dim oSearcher As Management.ManagementObjectSearcher = New Management.ManagementObjectSearcher(wmiPath, "SELECT * FROM AntivirusProduct")
            moColl = oSearcher.Get()

            Dim moTempValStr As New StringBuilder

            With moColl
                For Each m As Management.ManagementObject In moColl
                    found = True

                    For Each p As Management.PropertyData In m.Properties
                        _antivirusSoftwareFound = True
                        If p.Name.ToLower.Contains("displayname") Then sAutoUpdateOn = CStr(p.Value)
                        If p.Name.ToLower.Contains("companyname") Then sProductName = CStr(p.Value)
                    Next


                Next 'm

            End With


        Catch ex As Exception
            _logger.Error("AntivirusCheck(): " & ex.ToString)
        Finally
            sb.AppendLine("      Detected ? : " & found)
            sb.AppendLine("      Details : " & sProductName & " - " & sAutoUpdateOn)
        End Try
        Return sb.ToString

    End Function

    ''' <summary>
    ''' Generate a list of applications that can be filtered by provider or product code that are installed on the  system.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Software() As String
        Dim mgmtSoftClass As ManagementClass = Nothing
        Dim mgmtObj As ManagementObject = Nothing
        Dim objQuery As ObjectQuery = Nothing
        Dim mgmtScope As ManagementScope = Nothing
        Dim sbWmicTemp As New StringBuilder
        Dim sbTemp As New StringBuilder
        Dim tempList As New List(Of String)

        Dim moSearch As ManagementObjectSearcher = Nothing
        Dim sList() As String = Nothing
        Dim searchCriteria As String = ""

        Try

            ' Filter_InstallNames is comma-separated; unless its first entry is "*", each entry
            ' becomes a LIKE clause joined by OR. For "abc, def" the criteria read WHERE ( Name
            ' LIKE '%abc%'  OR Name LIKE '%def%' ).
            Dim filterList() As String = My.Settings.Filter_InstallNames.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            ' Turn the filter names into a WHERE clause
            If filterList IsNot Nothing AndAlso filterList.Length > 0 Then
                If filterList(0).Trim <> "*" Then
                    Dim i As Integer = 0
                    For Each item As String In filterList
                        If i = 0 Then
                            sbTemp.Append(" Name LIKE '%" & EscapeWqlLikeValue(item.Trim) & "%' ")
                        Else
                            sbTemp.Append(" OR Name LIKE '%" & EscapeWqlLikeValue(item.Trim) & "%' ")
                        End If
                        i += 1
                    Next
                    searchCriteria = "WHERE (" & sbTemp.ToString & ") "
                End If
            End If
            ' XP takes the registry route, which writes its own list, so Software then returns
            ' only indentation and a line break; an OS matching none of the three checks gets the
            ' same result.
            If _winType = WindowsType.XP Then
                Processes_XPOnly()
                Exit Try
            ElseIf _winType = WindowsType.Vista Or _winType = WindowsType.Win7 Then
                Dim o As String = ""
                Dim arguments As String = ""

                If filterList(0).Trim = "*" Then
                    arguments = "path Win32_Product " & " Get Name, Version, InstallDate "
                Else
                    arguments = "path Win32_Product " & searchCriteria & " Get Name, Version, InstallDate "
                End If
                ' RunProcess has already indented each line by four spaces; here each CR becomes a
                ' line break and each LF six spaces, so after a CRLF pair every wmic line starts
                ' with ten spaces.
                o = RunProcess("wmic.exe", arguments)
                Dim c As Char
                Dim cList() As Char = o.ToCharArray()
                For Each c In cList
                    If c = ChrW(13) Then ' change a return character to a line break
                        sbWmicTemp.Append(Environment.NewLine)
                    ElseIf c = ChrW(10) Then
                        sbWmicTemp.Append("      ")
                    Else

                        sbWmicTemp.Append(c)
                    End If
                Next
            End If
        Catch ex As Exception
            _logger.Error("Software(): " & ex.ToString)
        End Try
        Return "      " & sbWmicTemp.ToString.Trim() & Environment.NewLine
    End Function

    ' Keeps a filter value inside its quoted LIKE pattern; "_" matches any single character.
    Private Function EscapeWqlLikeValue(ByVal value As String) As String
        ' Example: the filter a'b\c"d becomes a_b_cd, because the double quote is dropped before
        ' the backslash and the apostrophe turn into underscores.
        Return value.Replace("""", "").Replace("\", "_").Replace("'", "_")
    End Function

    ''' <summary>
    ''' Reads installed programs from the uninstall registry keys through WMI's StdRegProv: EnumKey
    ''' lists the subkeys, then GetStringValue fetches each subkey's DisplayName. Names matching any
    ''' ExcludeProcess_Regexps pattern are dropped; the rest are kept when the first filter entry is
    ''' "*" or when they contain a filter name case-insensitively. Duplicates are skipped, and the
    ''' sorted list is written in one block.
    ''' </summary>
    Private Sub Processes_XPOnly()
        Dim inParams, outParams As ManagementBaseObject
        Dim keyNames As New List(Of String)
        Dim regProv As ManagementClass = Nothing
        Dim objQuery As ObjectQuery = Nothing
        Dim mgmtScope As ManagementScope = Nothing
        Dim sbResults = New StringBuilder
        Dim excludeSoftwarePatterns() As String
        Dim filterList() As String

        mgmtScope = New ManagementScope("\\./root/default")
        regProv = New ManagementClass(mgmtScope, New ManagementPath("StdRegProv"), Nothing)

        ' Setup the call to enumerate the uninstall keys
        inParams = regProv.GetMethodParameters("EnumKey")
        inParams("sSubKeyName") = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"
        outParams = regProv.InvokeMethod("EnumKey", inParams, Nothing)


        Dim sFilterNames As String = My.Settings.Filter_InstallNames
        filterList = sFilterNames.Split({","c}, StringSplitOptions.RemoveEmptyEntries)

        Dim sBoundries As String = My.Settings.ExcludeProcess_Regexps
        excludeSoftwarePatterns = sBoundries.Split({","c}, StringSplitOptions.RemoveEmptyEntries)

        Dim regexList As New List(Of Regex)
        For Each pattern As String In excludeSoftwarePatterns
            regexList.Add(New Regex(pattern))
        Next

        Dim regKeyNames() As String = Nothing
        If outParams IsNot Nothing AndAlso outParams.Properties IsNot Nothing AndAlso outParams("snames") IsNot Nothing Then
            regKeyNames = DirectCast(outParams("snames"), String())
        End If


        ' Loop though the results and get the "DisplayName" part of each key.
        If regKeyNames IsNot Nothing Then
            For Each s As String In regKeyNames

                inParams = regProv.GetMethodParameters("GetStringValue")
                inParams("hDefKey") = &H80000002L
                inParams("sSubKeyName") = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + s
                inParams("sValueName") = "DisplayName"
                outParams = regProv.InvokeMethod("GetStringValue", inParams, Nothing)

                ' Now, return the properties from the results
                For Each p As PropertyData In outParams.Properties
                    If p.Value Is Nothing Then Continue For
                    If regexList.Exists(Function(r) r.IsMatch(p.Value.ToString)) Then Continue For
                    For Each filter_Name As String In filterList
                        If filterList IsNot Nothing AndAlso filterList(0).Trim = "*" Then
                            If Not keyNames.Contains(p.Value.ToString) And Not p.Value.ToString.Trim = "0" And Not p.Value.ToString.Trim = "1" Then
                                keyNames.Add(CStr(p.Value))
                            End If
                        Else
                            If p.Value.ToString.Trim.ToLower.Contains(filter_Name.ToLower.Trim) AndAlso Not keyNames.Contains(p.Value.ToString) Then
                                keyNames.Add(CStr(p.Value))
                            End If
                        End If
                    Next
                Next p
                keyNames.Sort()
            Next s
        End If
        For Each s As String In keyNames
            sbResults.AppendLine("      " & s)
        Next
        writeln(sbResults.ToString)
    End Sub

    Private Function NetworkProcesses() As List(Of NetStatResult)
        Dim retList As New List(Of NetStatResult)
        Dim netResult As NetStatResult = Nothing
        Dim rawResults As String
        Dim lines() As String = Nothing
        Dim words() As String


        Try
            rawResults = RunProcess("netstat.exe", " -p TCP -oan ")
            lines = rawResults.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

            words = Nothing
            For Each line As String In lines
                words = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' NOTE: We expect 5 columns.  At least for now...
                If words.Length >= 5 Then
                    Dim wordIndexOffset As Integer = 0
                    For Each item As String In words
                        If item.ToUpper.Trim = "TCP" Or item.ToUpper.Trim = "UDP" Then
                            netResult = New NetStatResult
                            netResult.Proto = words(wordIndexOffset)
                            netResult.LocalAddress = words(wordIndexOffset + 1)
                            netResult.ForeignAddress = words(wordIndexOffset + 2)
                            netResult.State = words(wordIndexOffset + 3)
                            ' Integer.Parse throws on a non-numeric PID column; the exception ends
                            ' parsing of all remaining lines, and the rows gathered so far are
                            ' returned.
                            netResult.PID = Integer.Parse(words(wordIndexOffset + 4))
                            retList.Add(netResult)
                        Else
                            wordIndexOffset += 1
                        End If
                    Next
                Else
                    Continue For
                End If
            Next line
        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
        Return retList
    End Function

    ''' <summary>
    ''' With no filter argument the Filter_ProcessNames setting is used. A first entry of "*"
    ''' returns every process except those whose name matches an ExcludeProcess_Regexps pattern;
    ''' otherwise only exact case-insensitive name matches are returned, without the exclusion
    ''' patterns. An empty filter throws, which is logged, and an empty list comes back.
    ''' </summary>
    Private Function Processes(ByVal doDisplay As Boolean, Optional ByVal filter As String = "") As List(Of Process)
        Dim retList As New List(Of Process)
        Dim words As String() = Nothing
        Dim procs As Process() = Nothing
        Dim matchingProcesses As New List(Of String)


        Try
            Dim regexList As New List(Of Regex)
            Dim boundaries() As String = My.Settings.ExcludeProcess_Regexps.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            ' Pick up all processes
            If filter.Trim.ToLower.Length <> 0 Then
                words = filter.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            Else
                words = My.Settings.Filter_ProcessNames.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            End If


            If words Is Nothing OrElse words.Length < 1 Then Throw New Exception("Empty process names filter.  There must be at least 1 value.")

            ' Setup boundary/pattern to exclude processes with pattern match
            For Each pattern In boundaries
                regexList.Add(New Regex(pattern))
            Next

            If words(0).Trim = "*" Then ' Get all processes, ignore filter
                procs = Process.GetProcesses()
                For Each proc In procs
                    If regexList.Exists(Function(r) r.IsMatch(proc.ProcessName)) Then Continue For


                    If doDisplay = True Then
                        writeln("    " & proc.ProcessName & " (" & proc.Id & ")")
                    End If

                    retList.Add(proc)
                Next proc
            Else                         ' Get process matched by filtered list
                For Each item In words
                    matchingProcesses.Add(item.ToLower.Trim)
                Next

                procs = Process.GetProcesses()
                For Each proc In procs
                    ' ProcessName is lowercased but not trimmed; filter entries are both. For
                    ' example, "navigator, selnero_netsim" matches processes named exactly
                    ' navigator or selnero_netsim, which carry no ".exe".
                    If matchingProcesses.Contains(proc.ProcessName.ToLower) Then
                        If doDisplay = True Then
                            writeln("    " & proc.ProcessName & " (" & proc.Id & ")")
                        End If
                        retList.Add(proc)
                    End If
                Next proc
            End If
        Catch ex As Exception
            _logger.Error("Processes(): " & ex.ToString)
        End Try
        Return retList
    End Function

    ''' <summary>
    ''' Joins all non-excluded processes with the netstat rows on PID, ordered by process name, so a
    ''' process with three sockets yields three entries and a process without sockets yields none.
    ''' If either list is empty, nothing is returned or printed.
    ''' </summary>
    Private Function ApplicationPorts(ByVal doDisplay As Boolean) As List(Of ApplicationPort)
        Dim retList As New List(Of ApplicationPort)
        Dim appPort As ApplicationPort = Nothing
        Try

            Dim windowsProcessList As List(Of Process) = Processes(False, "*")
            Dim networkProcessList As List(Of NetStatResult) = NetworkProcesses()

            If windowsProcessList Is Nothing OrElse windowsProcessList.Count = 0 OrElse networkProcessList Is Nothing OrElse networkProcessList.Count = 0 Then
                Exit Try
            End If

            Dim neoProcessList = From proc As Process In windowsProcessList Join netProc As NetStatResult In networkProcessList On proc.Id Equals netProc.PID Order By proc.ProcessName

            appPort = Nothing
            For Each processPort In neoProcessList
                appPort = New ApplicationPort
                appPort.PID = processPort.netProc.PID
                appPort.ProcName = processPort.proc.ProcessName
                appPort.Proto = processPort.netProc.Proto
                appPort.LocalAddress = processPort.netProc.LocalAddress
                appPort.ForeignAddress = processPort.netProc.ForeignAddress
                appPort.State = processPort.netProc.State
                retList.Add(appPort)
                If doDisplay Then
                    writeln("  PID:" & appPort.PID & "  Process: " & appPort.ProcName & "  Local: " & appPort.LocalAddress & "  Remote: " & appPort.ForeignAddress & "  State: " & appPort.State)
                End If

            Next

        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
        Return retList
    End Function

    ''' <summary>
    ''' Write out a listing of processes and running ports (in a LINQ format)
    ''' </summary>
    ''' <param name="doDisplay"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcessesAndPorts(ByVal doDisplay As Boolean) As List(Of ApplicationPort)
        ' Prints each non-excluded process sorted by name and, under it, the netstat rows sharing
        ' its PID, placed after a 30-character padded column. Socket rows go to txbOutput.Text
        ' directly rather than through writeln, so this must run on the UI thread. The method
        ' returns an empty list, and its results exist only in the output box.
        Dim retList As New List(Of ApplicationPort)
        Dim windowsProcessList As IEnumerable(Of Process) = Nothing
        Dim networkProcessList As IEnumerable(Of NetStatResult) = Nothing
        Try

            windowsProcessList = From p As Process In Processes(False, "*") Order By p.ProcessName
            networkProcessList = NetworkProcesses()

            writeln("")

            If windowsProcessList IsNot Nothing AndAlso windowsProcessList.Count > 0 Then

                Dim proc As Process = Nothing
                Dim sDisplay As String = ""
                Dim query As IEnumerable(Of NetStatResult) = Nothing
                ' RightPad("Process", 30) yields "Process" plus 23 spaces, so after the four-space
                ' indent and one more space the "Ports" heading starts after 35 characters.
                txbOutput.Text = txbOutput.Text & Environment.NewLine & "    " & RightPad("Process", 30, " "c) & " Ports"

                For Each proc In windowsProcessList
                    sDisplay = "    " & proc.ProcessName & " (" & proc.Id & ") "
                    writeln(sDisplay)

                    ' This will take every row in the network table and query if the netstat process id matches the current process id number.
                    query = From netProc As NetStatResult In networkProcessList _
                        Where netProc.PID = proc.Id _
                        Select netProc

                    If query Is Nothing Then
                        txbOutput.Text = txbOutput.Text & Environment.NewLine
                    Else
                        Dim p As Integer = 0 ' track line count
                        For Each netProc As NetStatResult In query
                            txbOutput.Text = txbOutput.Text & Environment.NewLine & "    " & RightPad("", 30, " "c) & " Local:" & netProc.LocalAddress & " Remote:" & netProc.ForeignAddress & " Prot: " & netProc.Proto & " State: " & netProc.State
                            p += 1
                        Next netProc
                    End If
                Next proc
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        Return retList
    End Function


    ''' <summary>
    ''' Text longer than fixedTotalLen is returned unchanged, not cut; otherwise it is padded with
    ''' padChar to exactly fixedTotalLen characters, e.g. ("ab", 5) gives "ab   ".
    ''' </summary>
    Private Function RightPad(ByVal text As String, ByVal fixedTotalLen As Integer, Optional ByVal padChar As Char = " "c) As String
        Dim retStr As String = ""
        Dim emptySpaceLen As Integer = 0
        If fixedTotalLen < text.Length Then
            retStr = text
        Else
            emptySpaceLen = fixedTotalLen - text.Length
            retStr = text & GetChars(padChar, emptySpaceLen)
        End If
        Return retStr
    End Function

    ''' <summary>
    ''' Builds the result by repeated concatenation; a count of zero or less gives an empty string.
    ''' </summary>
    Function GetChars(ByVal charToRepeat As Char, ByVal count As Integer) As String
        Dim sResult As String = ""
        Dim i As Integer
        If charToRepeat.ToString <> String.Empty Then
            For i = 0 To count - 1
                sResult = sResult & charToRepeat
            Next
        End If
        Return sResult
    End Function

#End Region

#Region " NetSim interactions "

    ''' <summary>
    ''' Runs after the user accepts a file name in the save dialog. Collects five fixed log and
    ''' result paths under the all-users root, including the TestResults.txt that
    ''' btnPackageLogs_Click writes just before, zips those that exist into the chosen file, and
    ''' then opens the containing folder through iexplore.exe.
    ''' </summary>
    Private Sub sfdNetSimLog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim listFiles As New List(Of String)
        Dim zipFileName As String = ""
        Dim outputDir As String = ""
        Dim message As String = ""

        Try
            listFiles.Add(_allUsersRoot & "\" & _companyName & "\" & _softwareName & "\NetSim.log")
            listFiles.Add(_allUsersRoot & "\" & _companyName & "\Navigator\Navigator.log")
            listFiles.Add(_allUsersRoot & "\" & _companyName & "\Navigator\CytaFen.log")
            listFiles.Add(_allUsersRoot & "\" & _companyName & "\Navigator\CompatibilityTest.log")
            listFiles.Add(_allUsersRoot & "\" & _companyName & "\Navigator\TestResults.txt")



            PackageLogFiles(listFiles.ToArray, _sfdNetSimLog.FileName)

            message = "Your NetSim log files are now zipped at " & _sfdNetSimLog.FileName & "'." & Environment.NewLine & "Windows Explorer will now open the folder for you."
            MessageBox.Show(message)
            outputDir = System.IO.Path.GetDirectoryName(_sfdNetSimLog.FileName)
            Process.Start("iexplore.exe", outputDir)

        Catch ex As System.Exception
            _logger.Error(ex.ToString)
        End Try

    End Sub

    Private Sub btnIncubate_Click(sender As Object, e As System.Windows.RoutedEventArgs)
    End Sub

    Private Function IsMemberOfGroup(user As String, ByVal group As String) As Boolean 'http://www.codeproject.com/KB/system/itgrouplist.aspx
    End Function

    Private Function GetNSEProcesses() As Process
        Dim procs As Process() = Nothing
        Dim theNseProc As Process = Nothing
        Try
            procs = Process.GetProcesses()
            For Each p As Process In procs
                If p.ProcessName.ToLower.Trim = "selnero_netsim" Then
                    ' The first process named selnero_netsim is returned, or Nothing if there is
                    ' none.
                    theNseProc = p
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        Return theNseProc
    End Function


    ''' <summary>
    ''' When the install root does not contain the lowercase company word, the executable is taken
    ''' from a fixed subfolder of the current directory instead. A successful start stores the
    ''' process and clears _nsTerminated, which a later TERMINATED message sets again.
    ''' </summary>
    Private Sub StartNetSim()
        Dim startSelneroNetSimExe As String = ""
        Try
            writeln("    Using path '" & _nsInstallRoot & "'.")

            If _nsInstallRoot.ToLower.Contains("selnero") = False Then
                startSelneroNetSimExe = My.Computer.FileSystem.CurrentDirectory & "\NetSim\selnero_netsim.exe"
            Else
                startSelneroNetSimExe = _nsInstallRoot & "\selnero_netsim.exe"
            End If

            _procNSE = Process.Start(startSelneroNetSimExe)
            If _procNSE IsNot Nothing Then
                writeln("    Started NetSim. (PID: " & _procNSE.Id & ")")
                _nsTerminated = False
            End If
        Catch ex As Exception
            writeln("    Error Starting NetSim: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Asks the engine to shut down over the gateway, waits three seconds for it to exit, then
    ''' looks up a remaining engine process by name and kills it. _nsTerminated is cleared
    ''' afterwards whatever happened.
    ''' </summary>
    Private Sub Shutdown()
        Try
            ' Send Terminate through socket, wait, and then check if process is running.  If so, forcefully kill it.
            _gateway.SendData(NetSim.NSTypes.NetSimCommandType.CommandString, "SHUTDOWN", -1, Nothing)
            Thread.Sleep(3000)
            Dim p As Process = GetNSEProcesses()
            If Not p Is Nothing Or _nsTerminated = False Then
                p.Kill()
            End If
        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
        _nsTerminated = False
    End Sub


    ''' <summary>
    ''' Was modified from 'IsAlive' method (determined by 'IAMALIVE' packet.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsNetSimRunning() As Boolean ' More or less "IsNSListening()"
        ' True when at least one process has the given name, matched without an extension;
        ' failures are logged and count as not running. It checks only that the process is
        ' present, not that anything answers on a port.
        Dim listening As Boolean = False
        Dim netSims As Process() = Nothing
        Try

            netSims = Process.GetProcessesByName("navigator")

            If netSims IsNot Nothing AndAlso netSims.Count > 0 Then
                listening = True
            End If

        Catch ex As Exception
            _logger.Error("NetSimRunning(): " & ex.ToString)
        End Try
        Return listening
    End Function

    ''' <summary>
    ''' Kills every engine process found by name; the first failing Kill stops the loop, and its
    ''' exception is passed to Application.HandleException and then thrown again to the caller.
    ''' </summary>
    Friend Shared Sub KillAll()
        Dim ps() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcessesByName("selnero_netsim")
        Try
            For Each p As Process In ps
                p.Kill()
            Next
        Catch ex As Exception
            Application.HandleException(ex, Nothing)
            Throw ex
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' A missing source file is logged and skipped, so the package holds only files that exist.
    ''' Each file becomes one part whose URI comes from CreateUriFromFilename, and its bytes are
    ''' copied in whole.
    ''' </summary>
    Private Sub AddFileToZip(ByRef pZip As Package, ByVal pFileToAdd As String)
        Dim partUriFile As Uri
        Dim pkgPart As PackagePart
        Dim content() As Byte

        Try
            If File.Exists(pFileToAdd) = False Then
                _logger.Error("Unable to locate file '" & pFileToAdd & "'.")
                Exit Sub
            End If

            partUriFile = New Uri(CreateUriFromFilename(pFileToAdd), UriKind.Relative)

            ' Create the Document part in the Package 
            pkgPart = pZip.CreatePart(partUriFile, "application/zip", CompressionOption.Normal)

            ' Read the file 
            content = File.ReadAllBytes(pFileToAdd)

            ' Copy the file contents into the package 
            pkgPart.GetStream().Write(content, 0, content.Length)
        Catch ex As Exception
            writeln(ex.ToString)
            _logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The folder is dropped and a timestamp from CommonND.SerialTimestamp goes before the
    ''' extension, so "C:\logs\app.log" becomes "/app_T.log" with T being that timestamp text.
    ''' </summary>
    Private Function CreateUriFromFilename(ByVal pFileToAdd As String) As String
        Dim timestamp As String = CommonND.SerialTimestamp(4)
        Dim extension As String = System.IO.Path.GetExtension(pFileToAdd)
        Dim fileNameNoExt As String = System.IO.Path.GetFileNameWithoutExtension(pFileToAdd)
        Return "/" & fileNameNoExt & "_" & timestamp & extension
    End Function


    ''' <summary>
    ''' Takes a set of log files and zips them together for the user.
    ''' </summary>
    ''' <param name="filePaths">Existing files to be zipped.</param>
    ''' <param name="fullOutputPath">Path of the zip result file.</param>
    ''' <returns></returns>
    ''' <remarks>NOTE: The timestamp in the zip file ends up being invalid or not neccicarily the creation date of the process, not the original files.</remarks>
    Private Function PackageLogFiles(ByVal filePaths As String(), Optional ByVal fullOutputPath As String = "") As Package
        ' OpenOrCreate adds parts to an existing package at that path rather than replacing it.
        ' The Finally closes the package, which writes it to disk, and sets the variable to
        ' Nothing, so the function always returns Nothing and callers use the file instead.
        Dim oZip As Package = Nothing
        Try
            Try
                oZip = ZipPackage.Open(fullOutputPath, FileMode.OpenOrCreate, FileAccess.ReadWrite)

                For Each f As String In filePaths
                    AddFileToZip(oZip, f)
                Next
            Catch ex As Exception
                _logger.Error(ex.ToString)
            End Try
        Finally
            If oZip IsNot Nothing Then
                oZip.Close()
                oZip = Nothing
            End If

        End Try
        Return oZip
    End Function


    ''' <summary>
    ''' Allow a console process to run and allow its standard output to be captured and used by another process - or us in thsi case
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RunProcess(ByVal fileName As String, ByVal args As String) As String
        ' Starts the program without a shell and without a window, reads all of standard output,
        ' then all of standard error, each split into lines indented four spaces, and waits at
        ' most 30 seconds for exit. Each ReadToEnd blocks until its stream closes. Any failure,
        ' such as the program not being found, is logged and whatever text was gathered is
        ' returned.
        Dim sb As New StringBuilder
        Dim proc As Process = Nothing

        Try
            proc = New Process()

            proc.StartInfo.FileName = fileName
            proc.StartInfo.Arguments = args
            proc.StartInfo.UseShellExecute = False ' have the CLR get the stdout/err, not the OS' cmd.exe
            proc.StartInfo.RedirectStandardOutput = True
            proc.StartInfo.RedirectStandardError = True
            proc.StartInfo.CreateNoWindow = True

            proc.Start()
            Dim stdout As String
            stdout = proc.StandardOutput.ReadToEnd()
            sb.Append(IndentMultilineText(stdout, "    "))

            Dim stderr As String
            stderr = proc.StandardError.ReadToEnd()
            sb.Append(IndentMultilineText(stderr, "    "))

            proc.WaitForExit(30000) ' no exit code

        Catch ex As Exception
            _logger.Error("RunProcess(): " & ex.ToString)
        End Try

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Splits on Environment.NewLine, drops empty lines, and puts a line break plus indent before
    ''' each remaining line, so the result starts with a line break; "a\r\n\r\nb" with four spaces
    ''' gives a break, "    a", a break, "    b". Whitespace-only text gives an empty string.
    ''' </summary>
    Private Function IndentMultilineText(ByVal text As String, ByVal indent As String) As String
        Dim sb As New StringBuilder
        Dim lines As String()
        If text.Trim <> String.Empty Then
            lines = text.Split(New String() {Environment.NewLine}, System.StringSplitOptions.RemoveEmptyEntries)

            For Each l As String In lines
                sb.Append(Environment.NewLine)
                sb.Append(indent)
                sb.Append(l)
            Next
        End If
        Return sb.ToString
    End Function


#Region " Form Events "

    ''' <summary>
    ''' Only sends SHUTDOWN; unlike Shutdown it neither waits for the engine process nor kills it.
    ''' </summary>
    Private Sub Window2_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If _gateway IsNot Nothing Then _gateway.SendData(NetSim.NSTypes.NetSimCommandType.CommandString, "SHUTDOWN", -1, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the output and lists every process/socket pair from ApplicationPorts, without running
    ''' Init or the full test.
    ''' </summary>
    Private Sub btnApplicationPorts_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        txbOutput.Clear()
        ApplicationPorts(True)
    End Sub

    ''' <summary>
    ''' Starts CompatibilityTest.exe resolved against the current working directory, then ends this
    ''' process at once.
    ''' </summary>
    Private Sub btnRestart_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        System.Diagnostics.Process.Start("CompatibilityTest.exe")
        End
    End Sub

    Private Sub btnPackageLogs_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        Dim result As MessageBoxResult = MessageBoxResult.None
        Dim p As Process = Nothing
        Dim procs As New List(Of Process)

        Dim result2 As MessageBoxResult = Nothing
        Dim testOutputPath As String = ""

        Try
            If _testFinished = False Then
                result2 = MessageBox.Show("The test has been not run yet, continue?", "Selnero Software", MessageBoxButton.YesNo)
                If result2 <> MessageBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            ' The current output is saved as TestResults.txt before the dialog opens, because the
            ' FileOk handler packs that file from the same folder.
            testOutputPath = _navigatorFilesPath & "\TestResults.txt"
            IO.File.WriteAllText(testOutputPath, txbOutput.Text)

            ' Packaging is refused while a process with either name is running; Processes matches
            ' these two exact names case-insensitively.
            procs = Processes(False, "navigator, selnero_netsim")
            If procs.Count > 0 Then
                MessageBox.Show("Please close NetSim and try packaging logs again.", "Selnero Software")
                Exit Sub
            End If

            ' Some prep and cleanup in the event package logs is run twice without closing the program.
            _sfdNetSimLog.FileName = "NetSimLogs_" & CommonND.SerialTimestamp(4) & "_zip"
            _sfdNetSimLog.ShowDialog()
        Catch ex As Exception
            _logger.Error(ex.ToString)
        End Try
    End Sub

#End Region

End Class

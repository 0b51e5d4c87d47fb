Imports System.ComponentModel
Imports System.IO
Imports System
Imports CytaFen
Imports System.Security
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports log4net

''' <summary>
''' Drives a step-by-step update wizard. It moves through proxy settings, checking for updates,
''' listing them, downloading them and exiting, with a single Next button advancing the steps. The
''' constructor derives the shared data folders and builds two local database connection strings. It
''' uses them to load saved activation credentials and proxy settings into the first screen, and it
''' gives the application, command-set and lab updater objects to every step control.
''' ChangeControlState is the only place that switches steps. It records the new state, shows the
''' matching control, sets the Next button's text and enabled state, and starts that step's work.
''' The checking step runs asynchronously and moves the wizard on through its completion event, not
''' through the button.
''' </summary>
Public Class frmUpdates

    ' our log4net object.
    Private Shared ReadOnly log As log4net.ILog _
       = log4net.LogManager.GetLogger(GetType(frmUpdates))

#Region "Variable, Constants, and Enumeration Definitions"

    ' enumeration to define various states our updater can be in and 
    ' to check for valid state changes.
    Private Enum UpdaterStateEnum
        ''' <summary>
        ''' Wizard steps in the order the Next button walks them; listingUpdates may skip straight
        ''' to finished when nothing is available.
        ''' </summary>
        proxy
        checkingForUpdates
        listingUpdates
        downloadingUpdates
        finished
    End Enum

#End Region

#Region "PRIVATE FORM VARIABLES"
    ' our private variables
    Private _proxy As NetsimUpdater.nsProxy                     '
    ''' <summary>
    ''' Current wizard step, read by btnNext_Click to choose the next transition; always written
    ''' through ChangeControlState except when a failed check resets it.
    ''' </summary>
    Private _updaterState As UpdaterStateEnum                   '
    ''' <summary>
    ''' Not read or written anywhere in this class.
    ''' </summary>
    Private _instantiatedControls As List(Of Control)           '
    ''' <summary>
    ''' Common application data path truncated to end at the vendor folder; the navigator and shared
    ''' directories below are built from it.
    ''' </summary>
    Private _pathToAppDataFolder As String                      '
    Private _navigatorDirectory As String
    Private _selneroSharedDirectory As String
    ''' <summary>
    ''' Replaced in the constructor by the values read from the custom database and used only to
    ''' fill the credentials screen.
    ''' </summary>
    Private _activationCredentials As New NetsimUpdater.nsActivationCredentials
    ''' <summary>
    ''' Saved proxy settings from the custom database, used only to fill the proxy screen; what the
    ''' user edits there is read back by SetProxyForUpdaters.
    ''' </summary>
    Private _proxyInfo As New NetsimUpdater.nsProxyFormInfo
#End Region

#Region "Exposed Updaters and Proxy"

    ''' <summary>
    ''' Activation object that tests the web connection before checking and receives the same proxy
    ''' as the updaters.
    ''' </summary>
    Private _act As New CytaFen.Activation

    ''' <summary>
    ''' The three updaters are created once and the same instances are passed to every step control,
    ''' so all steps act on shared updater objects.
    ''' </summary>
    Private WithEvents _nsau As New NetsimUpdater.nsApplicationUpdater
    Private _nscu As New NetsimUpdater.nsCommandSetUpdater
    Private _nslu As New NetsimUpdater.nsLabUpdater


    ''' <summary>
    ''' Setting this pushes one proxy to all three updaters and to the activation object, so they
    ''' all connect the same way; Nothing means no explicit proxy.
    ''' </summary>
    Public Property Proxy As NetsimUpdater.nsProxy
        Get
            Return _proxy
        End Get
        Set(ByVal value As NetsimUpdater.nsProxy)
            _proxy = value
            If _nsau IsNot Nothing Then _nsau.Proxy = _proxy
            If _nscu IsNot Nothing Then _nscu.Proxy = _proxy
            If _nslu IsNot Nothing Then _nslu.Proxy = _proxy


            If _proxy IsNot Nothing Then
                ' A failure here is only logged, so the updaters can end up with a proxy that the
                ' activation object did not accept.
                If Not _act.setWebProxy(_proxy.ProxyHost, _proxy.ProxyUsername, _proxy.ProxyPassword, _proxy.ProxyDomain, String.Empty) = True Then
                    log.Info("Unable to set proxy for CytaFen activation object.")
                End If
            Else
                ' A Nothing proxy also clears any proxy the activation object held from an earlier
                ' attempt.
                _act.clearProxy()
            End If

        End Set
    End Property

#End Region

    Private Property UpdaterState As UpdaterStateEnum
        Get
            Return _updaterState
        End Get
        Set(ByVal value As UpdaterStateEnum)
            _updaterState = value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: paths come first, then the connection strings built from them, then the
    ''' database reads that fill the screens, and the initial state change comes last, once every
    ''' control is wired.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.Icon = New Icon(Me.GetType(), "NetSim_XP_64x64.ico")
        InitializeComponent()

        ' reset the connection strings here
        Dim sqlMainDBString As String
        Dim sqlCustomDBString As String

        ' Example: a data path of C:\ProgramData\Co\App\1.0 becomes
        ' C:\ProgramData\<vendor>\App\1.0 after the replace, and the Substring on the next line
        ' cuts it back to C:\ProgramData\<vendor>.
        Dim fileDirectory As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData.Replace(My.Application.Info.CompanyName, "Selnero Software")
        _pathToAppDataFolder = fileDirectory.Substring(0, fileDirectory.IndexOf("Selnero Software") + "Selnero Software".Length)
        _navigatorDirectory = _pathToAppDataFolder & "\Navigator"
        _selneroSharedDirectory = Path.Combine(_pathToAppDataFolder, "Selnero Netsim 8.0")

        Dim sqlStockCustomPath As String = _navigatorDirectory & "\NavigatorData.sdf"
        Dim sqlCustomerCustomPath As String = _navigatorDirectory & "\NavigatorData_custom.sdf"


        ' Both connection strings share every option and differ only in data file and password;
        ' the main one goes to the lab updater, and the custom one supplies credentials and proxy
        ' info.
        sqlMainDBString = "persist security info=True;datasource=" & _
                                 sqlStockCustomPath & _
                                  ";password=" & _
                                  "MAIN_DB_PASSWORD_PLACEHOLDER" & _
                                  ";enlist=;encryption mode=platform default;encrypt database=True" & _
                                  ";max buffer size=640" & _
                                  ";max database size=4000" & _
                                  ";mode=read write" & _
                                  ";default lock timeout=30000" & _
                                  ";default lock escalation=100" & _
                                  ";flush interval=10" & _
                                  ";autoshrink threshold=60" & _
                                  ";temp file directory=" & _
                                  ";temp file max size=2000" & _
                                  ";locale identifier=" & _
                                  ";casesensitive=" & _
                                  ";"

        sqlCustomDBString = "persist security info=True;datasource=" & _
                                   sqlCustomerCustomPath & _
                                    ";password=" & _
                                    "CUSTOM_DB_PASSWORD_PLACEHOLDER" & _
                                    ";enlist=;encryption mode=platform default;encrypt database=True" & _
                                    ";max buffer size=640" & _
                                    ";max database size=4000" & _
                                    ";mode=read write" & _
                                    ";default lock timeout=30000" & _
                                    ";default lock escalation=100" & _
                                    ";flush interval=10" & _
                                    ";autoshrink threshold=60" & _
                                    ";temp file directory=" & _
                                    ";temp file max size=2000" & _
                                    ";locale identifier=" & _
                                    ";casesensitive=" & _
                                    ";"

        ' Load the activation credentials from database
        _activationCredentials = _nscu.GetCredentialsFromDB(sqlCustomDBString)

        ' Load the proxy info from database
        _proxyInfo = _proxyInfo.GetProxyInfoFromDatabase(sqlCustomDBString)

        ' Set the _nslu connectionstring
        _nslu.SqlCeConnectionString = sqlMainDBString


        ' Set the environment variables to use when locating directories on the system
        ' for file operations.
        _nsau.CommonAppDataEnvironmentVariable = My.Settings.nsAppDataEnvironmentVariable
        ' Both variables come from application settings, so the ActiveX paths below are built from
        ' the configured variable text rather than a resolved folder.
        _nsau.BinEnvironmentVariable = My.Settings.nsProgramFilesEnvironmentVariable
        _nsau.ActiveXFiles.Add(_nsau.BinEnvironmentVariable & "\nsengine.dll")
        _nsau.ActiveXFiles.Add(_nsau.BinEnvironmentVariable & "\bosonlc.dll")

        _nsau.CommonAppDataPath = _pathToAppDataFolder
        ' Set the updater to use the application's path.
        _nsau.ApplicationPath = System.Windows.Forms.Application.StartupPath
        ' Set the place where our XML manifest can be located
        _nsau.ManifestURL = "http://services.vendor.example/netsimservices/NETSIM8_CURRENT_DIS" & _
            "TRIB/UpdateManifest.xml"

        ' Try to get the manifest URL from the config file.
        Try
            ' Overrides the hard-coded default above; if reading the setting throws, the default
            ' stays in place and the error is only logged.
            _nsau.ManifestURL = My.Settings.ManifestURL
        Catch ex As Exception
            log.Info("unable to set Manifest URL from config file")
            log.Debug(ex.ToString)
        End Try


        ' Set the location of the version file and the command set dll
        _nscu.PathToCommandSet = Path.Combine(_selneroSharedDirectory, "mscon43.dll")
        ' Command-set files sit in the shared product folder, not next to the executable.
        _nscu.PathToVersionXMLFile = Path.Combine(_selneroSharedDirectory, "version.xml.enc")


        ' Now initialize the updater user controls
        With Me.ctrlCheckingForUpdates
            ' Each step control gets the same three updaters, and the same anchor and position, so
            ' the steps replace one another in one spot.
            .ApplicationUpdater = _nsau
            .LabUpdater = _nslu
            .CommandUpdater = _nscu
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left
            .Location = New Point(0, 6)
        End With

        With Me.ctrlListUpdates
            .ApplicationUpdater = _nsau
            .LabUpdater = _nslu
            .CommandUpdater = _nscu
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left
            .Location = New Point(0, 6)
        End With

        With Me.ctrlDownloadUpdates
            .ApplicationUpdater = _nsau
            .LabUpdater = _nslu
            .CommandUpdater = _nscu
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left
            .Location = New Point(0, 6)
        End With

        With Me.ctrlActivationCredentials
            ' Edit boxes start unchecked, with the saved values shown.
            .chkEditCredentials.CheckState = CheckState.Unchecked
            .txtCredentialUsername.Text = _activationCredentials.Username
            .txtCredentialPassword.Text = _activationCredentials.Password
            .txtCredentialActivationKey.Text = _activationCredentials.ActivationKey
        End With

        With Me.ctrlProxy
            .chkEditProxy.CheckState = CheckState.Unchecked
            .TextBox1.Text = _proxyInfo.Address
            If Not String.IsNullOrEmpty(_proxyInfo.Port) Then
                .TextBox1.Text &= ":" & _proxyInfo.Port
            End If

            .TextBox2.Text = _proxyInfo.Username
            .TextBox3.Text = _proxyInfo.Password
            .TextBox4.Text = _proxyInfo.Domain

            ' Any other saved method leaves all three radio buttons as the designer set them.
            Select Case _proxyInfo.Method
                Case CytaFen.Activation.ProxyMethodEnum.AUTOMATIC
                    .radAutoProxy.Checked = True
                Case CytaFen.Activation.ProxyMethodEnum.MANUAL
                    .radManualProxy.Checked = True
                Case CytaFen.Activation.ProxyMethodEnum.DIRECT
                    .radDirectConnection.Checked = True
            End Select

        End With

        ' The wizard always opens on the proxy and credentials screen.
        ChangeControlState(UpdaterStateEnum.proxy)

    End Sub

    ''' <summary>
    ''' The checkingForUpdates branch is normally unreachable because the button is disabled during
    ''' that step; the completion event advances instead. The finished state has no branch because
    ''' entering it already exits.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles btnNext.Click

        Select Case UpdaterState

            Case UpdaterStateEnum.proxy
                ChangeControlState(UpdaterStateEnum.checkingForUpdates)

            Case UpdaterStateEnum.checkingForUpdates
                ChangeControlState(UpdaterStateEnum.listingUpdates)

            Case UpdaterStateEnum.listingUpdates
                ' Relies on populateList having run when this step was entered, so
                ' UpdatesAvailable reflects the current list.
                If ctrlListUpdates.UpdatesAvailable Then
                    ChangeControlState(UpdaterStateEnum.downloadingUpdates)
                Else
                    ChangeControlState(UpdaterStateEnum.finished)
                End If

            Case UpdaterStateEnum.downloadingUpdates
                ChangeControlState(UpdaterStateEnum.finished)

        End Select

    End Sub


    ''' <summary>
    ''' Raised by the checking control when its async check ends; moving to listingUpdates
    ''' re-enables the Next button.
    ''' </summary>
    Private Sub ctrlCheckingForUpdates_CheckForUpdatesComplete(ByVal message As String) Handles ctrlCheckingForUpdates.CheckForUpdatesComplete
        ChangeControlState(UpdaterStateEnum.listingUpdates)
    End Sub

#Region "Control Visiblility Handlers"

    ''' <summary>
    ''' Each Show method creates its control only if the designer field is Nothing, then shows its
    ''' own screen and hides the others.
    ''' </summary>
    Private Sub ShowStartScreen()
        If ctrlProxy Is Nothing Then
            ctrlProxy = New ProxyControl()
            ctrlProxy.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
        End If
        If ctrlActivationCredentials Is Nothing Then
            ctrlActivationCredentials = New ActivationCredentials
        End If

        ' Hide all other controls
        If ctrlCheckingForUpdates IsNot Nothing Then ctrlCheckingForUpdates.Hide()
        If ctrlDownloadUpdates IsNot Nothing Then ctrlDownloadUpdates.Hide()
        If ctrlListUpdates IsNot Nothing Then ctrlListUpdates.Hide()

        ctrlProxy.Show()
        ctrlActivationCredentials.Show()

    End Sub

    Private Sub ShowCheckingForUpdatesControl()
        If Me.ctrlCheckingForUpdates Is Nothing Then
            Me.ctrlCheckingForUpdates = New CheckingForUpdates(Me._nsau, Me._nslu, Me._nscu)
            Me.ctrlCheckingForUpdates.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
        End If
        Me.ctrlCheckingForUpdates.Show()

        If Me.ctrlProxy IsNot Nothing Then Me.ctrlProxy.Hide()
        If Me.ctrlActivationCredentials IsNot Nothing Then Me.ctrlActivationCredentials.Hide()
        If Me.ctrlDownloadUpdates IsNot Nothing Then Me.ctrlDownloadUpdates.Hide()
        If Me.ctrlListUpdates IsNot Nothing Then Me.ctrlListUpdates.Hide()
    End Sub

    Private Sub ShowListUpdatesControl()
        If Me.ctrlListUpdates Is Nothing Then
            Me.ctrlListUpdates = New ListUpdates(Me._nsau, Me._nslu, Me._nscu)
            Me.ctrlListUpdates.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
        End If

        If Me.ctrlProxy IsNot Nothing Then Me.ctrlCheckingForUpdates.Hide()
        If Me.ctrlDownloadUpdates IsNot Nothing Then Me.ctrlDownloadUpdates.Hide()
        If Me.ctrlCheckingForUpdates IsNot Nothing Then Me.ctrlCheckingForUpdates.Hide()

        Me.ctrlListUpdates.Show()
    End Sub

    Private Sub ShowDownloadUpdatesControl()
        If Me.ctrlDownloadUpdates Is Nothing Then
            Me.ctrlDownloadUpdates = New DownloadUpdates(Me._nsau, Me._nslu, Me._nscu)
            Me.ctrlDownloadUpdates.Anchor = (AnchorStyles.Top Or AnchorStyles.Left)
        End If

        If Me.ctrlProxy IsNot Nothing Then Me.ctrlCheckingForUpdates.Hide()
        If Me.ctrlListUpdates IsNot Nothing Then Me.ctrlListUpdates.Hide()
        If Me.ctrlCheckingForUpdates IsNot Nothing Then Me.ctrlCheckingForUpdates.Hide()

        Me.ctrlDownloadUpdates.Show()
    End Sub

#End Region

    ''' <summary>
    ''' Sets the state before acting, so a step that aborts must reset UpdaterState itself to stay
    ''' on the proxy screen.
    ''' </summary>
    Private Sub ChangeControlState(ByVal state As UpdaterStateEnum)

        UpdaterState = state

        Select Case UpdaterState

            Case UpdaterStateEnum.proxy
                ShowStartScreen()
                btnNext.Text = "Check for Updates"

            Case UpdaterStateEnum.checkingForUpdates

                ' Set the proxy.
                SetProxyForUpdaters()

                ' Check our connection to the web server.
                If Not _act.testWebConnection() Then
                    ' UpdaterState was already set to checkingForUpdates, so it is reset to proxy;
                    ' the proxy screen stays visible and the next click retries the whole check.
                    MessageBox.Show("There was a problem connecting to the update server.  Please check your Internet and proxy settings and try again.", "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Me.UpdaterState = UpdaterStateEnum.proxy
                    Exit Sub
                End If

                ' Check if newer Installer is required
                Dim installerVersionNumber As Long = My.Settings.InstallerVersionNumber 'take the current number from app.config
                ' Compares the installer version stored in application settings with what the
                ' updater requires; if a newer installer is needed, the wizard stays on the proxy
                ' step.
                If _nsau.RequireNewInstaller(installerVersionNumber) Then 'chech if the current version is as the newest version
                    Me.UpdaterState = UpdaterStateEnum.proxy
                    MessageBox.Show("You must download the latest installer from http://www.vendor.example/download.html")
                    Me.UpdaterState = UpdaterStateEnum.proxy
                    Exit Sub
                End If

                ' Set the activation credentials here
                SetCommandSetCredentials()

                ' Change the controls
                ShowCheckingForUpdatesControl()
                ' Disabled until the async check raises its completion event, so the user cannot
                ' advance past an unfinished check.
                btnNext.Enabled = False

                ' Start the analysis to see what updates are available.
                ' The results will be handled in the CheckForUpdatesComplete event.
                ctrlCheckingForUpdates.CheckForUpdates_Async()

            Case UpdaterStateEnum.listingUpdates
                ShowListUpdatesControl()
                btnNext.Enabled = True
                ' Must run before UpdatesAvailable is read, both here and in btnNext_Click.
                ctrlListUpdates.populateList()
                If ctrlListUpdates.UpdatesAvailable Then
                    btnNext.Text = "Download Updates"
                Else
                    btnNext.Text = "Exit"
                End If

            Case UpdaterStateEnum.downloadingUpdates
                ShowDownloadUpdatesControl()
                btnNext.Text = "Exit"
                ' The button stays disabled while DownloadApplicationUpdates runs and is
                ' re-enabled when that call returns; the next click then exits.
                btnNext.Enabled = False
                ctrlDownloadUpdates.DownloadApplicationUpdates()
                btnNext.Enabled = True


            Case UpdaterStateEnum.finished
                ' Reached either from the list step with nothing to download or after downloading.
                Application.Exit()

        End Select

    End Sub

    ''' <summary>
    ''' SetCommandSetCredentials
    ''' Set the activaiton credentials of the command set based on the user input from the activation control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCommandSetCredentials()
        ' set the command set credentials
        Dim ac As New NetsimUpdater.nsActivationCredentials
        ' Values are trimmed, so stray spaces typed into the credential fields are not sent.
        ac.Username = ctrlActivationCredentials.txtCredentialUsername.Text.Trim
        ac.Password = ctrlActivationCredentials.txtCredentialPassword.Text.Trim
        ac.ActivationKey = ctrlActivationCredentials.txtCredentialActivationKey.Text.Trim
        ' Only the username is logged in clear; the password and key are masked in the log.
        log.Debug("ac.username = " & ac.Username)
        log.Debug("ac.password = (hidden)")
        log.Debug("ac.activationKey = (hidden)")
        ' Set the command set updater credentials.
        _nscu.ActivationCredentials = ac
    End Sub

    ''' <summary>
    ''' SetProxyForUpdaters
    ''' Set the proxy of the updaters based on the user input from the proxy control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetProxyForUpdaters()
        ' The scheme is always prepended, so the address box is expected to hold host[:port]
        ' without a scheme.
        Dim strAddress As String = "http://" & ctrlProxy.TextBox1.Text.Trim
        Dim strUsername As String = ctrlProxy.TextBox2.Text.Trim
        Dim strPassword As String = ctrlProxy.TextBox3.Text.Trim
        Dim strDomain As String = ctrlProxy.TextBox4.Text

        ' Automatic and direct both clear the explicit proxy; if no radio button is checked, the
        ' previous Proxy value is left unchanged.
        If ctrlProxy.radAutoProxy.Checked Then
            Me.Proxy = Nothing
        ElseIf ctrlProxy.radDirectConnection.Checked Then
            Me.Proxy = Nothing
        ElseIf ctrlProxy.radManualProxy.Checked Then
            ' create a proxy object and set it to the updaters
            Me.Proxy = New NetsimUpdater.nsProxy(strAddress, strUsername, strPassword, strDomain)
        End If
    End Sub

End Class

' Prepares the embedded Gecko engine and the per-user data folders before the main form is
' created, and sends crashes to an error dialog. OnStartup creates a profile folder, points Xpcom
' at it and at the engine folder beside the executable, and initializes the engine. It then writes
' the user-agent, tuning and proxy preferences, which only take effect once the engine is running.
' Next it creates the Data, Sys and Users folders and writes a default settings.xml only if none
' exists. The Startup handler attaches the AppDomain crash handler, and each exception handler
' ends in ShowDebugOutput, which stores the message in settings and shows frmExceptionMsg modally.
Imports System.ComponentModel
Imports System.Threading
Imports Gecko
Imports System.IO
Imports System.Xml

Namespace My
Partial Class MyApplication

    Private bw As New BackgroundWorker()

    ''' <summary>
    ''' Runs before the main form exists, so the engine and all its preferences are ready before any
    ''' browser control is built.
    ''' </summary>
    Protected Overrides Function OnStartup(eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
        ' These paths sit under My.Computer's per-user application-data folder, which is built
        ' from the assembly's company, product and version, so a new version number gives a fresh
        ' set of folders.
        Dim DefaultData As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data"
        Dim DefaultSys As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys"
        Dim DefaultUsers As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Users"

        ' Geckofx **********************************************
        Dim profilePath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\deofx_" & CStr(CInt(Me.Info.Version.MinorRevision))
        ' The profile name ends with the assembly version's MinorRevision, the low 16 bits of
        ' Revision, so revision 3 gives deofx_3 under local application data and each such value
        ' keeps a separate profile.
        If Not (Directory.Exists(profilePath)) Then
            Directory.CreateDirectory(profilePath)
        End If

        ' ProfileDirectory has to be set before Xpcom.Initialize so the engine keeps its profile
        ' data in this folder.
        Xpcom.ProfileDirectory = profilePath

        Dim executablePath As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        ' Keeps the executable's folder with its trailing backslash and appends the engine folder
        ' name, so C:\App\Bellanex.exe becomes C:\App\deoFx.
        executablePath = executablePath.Substring(0, executablePath.LastIndexOf("\") + 1) & "deoFx"
        ' The preference writes below need a running engine, so they must stay after this call.
        Xpcom.Initialize(executablePath)
        ' Writing general.useragent.override into the User branch makes pages receive this string
        ' instead of the engine's built-in user agent.
        Dim ua As String = "Mozilla/5.0 (Windows NT 6.1; WOW64; rv:5.0) Gecko/20140105 Firefox/38.0 Bellanex/4.0"
        GeckoPreferences.User("general.useragent.override") = ua

        ' turbo Off ON *************************************
        If My.Settings.turboMode Then
            ' turboOn and turboOff write exactly the same preference keys with different values,
            ' so whichever runs last fully decides them; both are Friend, so code elsewhere in the
            ' assembly can call them again.
            turboOn()
        Else
            turboOff()
        End If

        ' Proxies
        If My.Settings.ProxyEnabled Then
            ' Type 1 selects manual proxy configuration, and the same host and port are used for
            ' both plain HTTP and SSL traffic.
            GeckoPreferences.Default("network.proxy.type") = 1
            GeckoPreferences.Default("network.proxy.login") = My.Settings.ProxyUser
            GeckoPreferences.Default("network.proxy.password") = My.Settings.ProxyPass
            GeckoPreferences.Default("network.proxy.http") = My.Settings.ProxyServerString
            GeckoPreferences.Default("network.proxy.http_port") = My.Settings.ProxyPortInt
            GeckoPreferences.Default("network.proxy.ssl") = My.Settings.ProxyServerString
            GeckoPreferences.Default("network.proxy.ssl_port") = My.Settings.ProxyPortInt
        Else
            ' Type 0 means direct connections; the stored host, port and credentials are not
            ' touched and stay as they were.
            GeckoPreferences.Default("network.proxy.type") = 0
        End If

        ' ************************************************
        If (System.IO.Directory.Exists(DefaultData) = False) Then System.IO.Directory.CreateDirectory(DefaultData)
        ' Sys must exist before setDefaultSettings saves settings.xml into it, so these checks
        ' have to stay ahead of that call.
        If (System.IO.Directory.Exists(DefaultSys) = False) Then System.IO.Directory.CreateDirectory(DefaultSys)
        If (System.IO.Directory.Exists(DefaultUsers) = False) Then System.IO.Directory.CreateDirectory(DefaultUsers)

        setDefaultSettings()

        ' The base raises Startup, which attaches the crash handlers, and lets startup go on to
        ' create the main form.
        Return MyBase.OnStartup(eventArgs)

    End Function

    ' Default Settings *****************************************
    Private Sub setDefaultSettings()
        ' Defaults are written only when the file is missing; an existing file is never
        ' overwritten or merged, so it gains no element added here later.
        Dim DefaultSetFile As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Data\Sys\settings.xml"
        If (System.IO.File.Exists(DefaultSetFile) = False) Then
            ' Builds one settings root with one child per option, each holding its value in a
            ' single attribute, so Boolean and numeric values are stored as the strings "True",
            ' "False", "0" or "10".
            Dim doc As XmlDocument = New XmlDocument()
            Dim control As XmlElement = doc.CreateElement("settings")
            doc.AppendChild(control)
            ' barra de menus
            Dim settingsItem As XmlElement = doc.CreateElement("menuBar")
            settingsItem.SetAttribute("visible", "False")
            control.AppendChild(settingsItem)
            ' barra de estados
            settingsItem = doc.CreateElement("statusBar")
            settingsItem.SetAttribute("visible", "False")
            control.AppendChild(settingsItem)
            ' barra de links
            settingsItem = doc.CreateElement("linkBar")
            settingsItem.SetAttribute("visible", "False")
            control.AppendChild(settingsItem)
            ' background off
            settingsItem = doc.CreateElement("backgrounImage")
            settingsItem.SetAttribute("colorNumber", "0")
            control.AppendChild(settingsItem)
            ' delete history clear the private data
            settingsItem = doc.CreateElement("deleteHistory")
            settingsItem.SetAttribute("checked", "False")
            control.AppendChild(settingsItem)
            'homepage
            settingsItem = doc.CreateElement("homepage")
            settingsItem.SetAttribute("url", "https://www.google.com/")
            control.AppendChild(settingsItem)
            ' default search engine
            settingsItem = doc.CreateElement("defaultEngine")
            settingsItem.SetAttribute("engine", "Google")
            control.AppendChild(settingsItem)
            ' show the complete url
            settingsItem = doc.CreateElement("allOrCurrent")
            settingsItem.SetAttribute("allorcurrent", "False")
            control.AppendChild(settingsItem)
            ' drop down history visible items
            settingsItem = doc.CreateElement("dropDown")
            settingsItem.SetAttribute("dropdown", "10")
            control.AppendChild(settingsItem)
            'folder
            settingsItem = doc.CreateElement("folderfilesDL")
            settingsItem.SetAttribute("folderDL", "")
            control.AppendChild(settingsItem)
            'Group name
            settingsItem = doc.CreateElement("groupStartUp")
            settingsItem.SetAttribute("groupName", "")
            control.AppendChild(settingsItem)
            'show the right tabs
            settingsItem = doc.CreateElement("rTabs")
            settingsItem.SetAttribute("visible", "False")
            control.AppendChild(settingsItem)
            'popup alert
            settingsItem = doc.CreateElement("popupAlert")
            settingsItem.SetAttribute("visible", "True")
            control.AppendChild(settingsItem)
            'scrolleffect
            settingsItem = doc.CreateElement("scrollEffect")
            settingsItem.SetAttribute("show", "False")
            control.AppendChild(settingsItem)
            'start up bellanex home
            settingsItem = doc.CreateElement("startHomePage")
            settingsItem.SetAttribute("bellanex", "True")
            control.AppendChild(settingsItem)
            ' Saves into the Sys folder that OnStartup creates just before calling this method.
            doc.Save(DefaultSetFile)
        End If
    End Sub

    ' Geckfx Funtions ************************************
    Private Sub RegisterExtensionDir(dir As String)
        ' Registers the chrome.manifest inside dir and also adds dir itself as a bootstrapped
        ' manifest location; Clone keeps nsDir pointing at the folder while only the copy has the
        ' file name appended.
        Dim nsDir As nsILocalFile = toNsFile(dir)
        Dim nsChromeDir As nsIFile = nsDir.Clone()
        nsChromeDir.Append(New nsAString("chrome.manifest"))
        Xpcom.ComponentRegistrar.AutoRegister(nsChromeDir)
        Xpcom.ComponentManager.AddBootstrappedManifestLocation(nsDir)
    End Sub

    Private Shared Function toNsFile(file As String) As nsILocalFile
        ' The contract ID creates a new local-file object, which InitWithPath then points at the
        ' given Windows path.
        Dim nsFile As nsILocalFile = Xpcom.CreateInstance(Of nsILocalFile)("@mozilla.org/file/local;1")
        nsFile.InitWithPath(New nsAString(file))
        Return nsFile
    End Function

    ''' <summary>
    ''' The message reaches the dialog only through the ErrorEvent_Log setting, not as an argument;
    ''' ShowDialog blocks the calling thread until the dialog closes, and TopMost keeps it above the
    ''' main form.
    ''' </summary>
    Private Sub ShowDebugOutput(ByVal ex As Exception)
        My.Settings.ErrorEvent_Log = ex.Message.ToString
        Dim FrmE As New frmExceptionMsg
        FrmE.TopMost = True
        FrmE.ShowDialog()
    End Sub

    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Runs when the base OnStartup raises Startup, after the engine setup; from this point,
        ' exceptions left unhandled on any thread also reach ShowDebugOutput.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf AppDomain_UnhandledException
    End Sub

    ''' <summary>
    ''' Show returns at once, so frm stays open without blocking the caller.
    ''' </summary>
    Private Sub printFrm(ByVal frm As Form)
        Dim webBrowserPrint = Xpcom.QueryInterface(Of nsIWebBrowserPrint)(frmPrint.gPrint.Window.DomWindow)
        Dim printSettingsService = Xpcom.GetService(Of nsIPrintSettingsService)("@mozilla.org/gfx/printsettings-service;1")
        frm.Show()
    End Sub

    ''' <summary>
    ''' Has the same signature as app_ThreadException so that handler can pass itself to Invoke.
    ''' </summary>
    Private Delegate Sub SafeApplicationThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)

    Private Sub app_ThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)

        ' Off the UI thread, the handler re-invokes itself on MainForm's thread with the same
        ' arguments, and that second pass takes the Else branch, so the dialog is created on the
        ' UI thread.
        If MainForm.InvokeRequired Then
            MainForm.Invoke(New SafeApplicationThreadException(AddressOf app_ThreadException), {sender, e})
        Else
            ShowDebugOutput(e.Exception)
        End If

    End Sub


    Private Sub AppDomain_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' ExceptionObject is typed as Object, so it is cast to Exception before its message is
        ' read.
        ShowDebugOutput(DirectCast(e.ExceptionObject, Exception))
    End Sub

    Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' Handles exceptions that the application framework catches on the main thread;
        ' e.ExitApplication is left as the framework set it.
        ShowDebugOutput(e.Exception)
    End Sub


    ' Opciones de Optimizacion (SOPORTADAS POR LA VERSION ACTUAL DE GECKOFX)

    Private Sub optimizationSettings()

        ' Activa la pagina de errores xul
        GeckoPreferences.Default("browser.xul.error_pages.enabled") = True

        '  HTTP Pipelining activado
        GeckoPreferences.Default("network.http.pipelining") = True
        ' Proxy pipelining applies to requests sent through the proxy configured in OnStartup.
        GeckoPreferences.Default("network.http.proxy.pipelining") = True
        ' A delay of 0 lets the engine paint as soon as content arrives instead of waiting first.
        GeckoPreferences.Default("nglayout.initialpaint.delay") = 0
        GeckoPreferences.Default("network.http.pipelining.firstrequest") = True

        'Conexiones Maximas (Maximo de Descargas y de Por servidor)
        GeckoPreferences.Default("network.http.max-connections") = 256
        GeckoPreferences.Default("Network.http.max-connections-per-server") = 32


        ' API de pantalla completa
        GeckoPreferences.Default("full-screen-api.enabled") = True

        ' Fuentes Graphite y lista de bloqueo de extensiones
        GeckoPreferences.Default("gfx.font_rendering.graphite.enabled") = True
        ' With the blocklist disabled, the engine does not apply its extension block list.
        GeckoPreferences.Default("extensions.blocklist.enabled") = False


        ' Cache de disco y protocolos externos (Mail/News)
        GeckoPreferences.Default("browser.cache.disk.enabled") = True
        ' mailto and news links are handed to the operating system's registered handlers instead
        ' of being opened by the engine.
        GeckoPreferences.Default("network.protocol-handler.external.mailto") = True
        GeckoPreferences.Default("network.protocol-handler.external.news") = True

        ' Abrir nuevas ventanas en pestañas
        GeckoPreferences.Default("browser.link.open_newwindow") = 3
    End Sub

    ''' <summary>
    ''' Tunes for fewer connections and faster first paint: 48 connections in total and 12 per
    ''' server against 256 and 32 in turboOff, 8 pipelined requests against 16, a 0 ms initial paint
    ''' delay against 250, and geolocation turned off instead of on.
    ''' </summary>
    Friend Sub turboOn()
        ' HTTP.pipelining optimization
        GeckoPreferences.Default("network.http.pipelining") = True
        GeckoPreferences.Default("network.http.pipelining.aggressive") = True
        GeckoPreferences.Default("network.http.pipelining.maxrequests") = 8
        GeckoPreferences.Default("network.http.pipelining.ssl") = True
        ' Conexiones maximas para descargas paralelas
        GeckoPreferences.Default("network.http.max-connections") = 48
        GeckoPreferences.Default("network.http.max-connections-per-server") = 12
        ' Set initial paint delay
        GeckoPreferences.Default("nglayout.initialpaint.delay") = 0
        ' HTML more responsive
        GeckoPreferences.Default("content.notify.backoffcount") = 0
        GeckoPreferences.Default("content.notify.ontimer") = True
        ' 100000 × 5 gives 500000 microseconds, half a second, between content notifications,
        ' against 120000 in turboOff.
        GeckoPreferences.Default("content.notify.interval") = 100000 * 5
        ' 100000 × 10 gives 1000000 microseconds of tokenizing before the parser yields, against
        ' 360000 in turboOff.
        GeckoPreferences.Default("content.max.tokenizing.time") = 100000 * 10
        GeckoPreferences.Default("content.interrupt.parsing") = True
        ' Animated Thing On
        GeckoPreferences.Default("browser.blink_allowed") = True
        ' Fast menu animation
        GeckoPreferences.Default("ui.submenuDelay") = 0
        ' Security dialog delay
        GeckoPreferences.Default("security.dialog_enable_delay") = 2000
        ' Activate plugins in click
        GeckoPreferences.Default("plugins.click_to_play") = True
        ' Not show place holders in images
        GeckoPreferences.Default("browser.display.show_image_placeholders") = False
        ' pause animated gif and images
        GeckoPreferences.Default("image.animation_mode") = "none"
        ' Permitir la carga de imagenes
        GeckoPreferences.Default("permissions.default.image") = 1
        GeckoPreferences.Default("browser.fullscreen.animateUp") = 0
        GeckoPreferences.Default("browser.fullscreen.autohide") = True
        ' Geolocalizacion desactivada
        GeckoPreferences.Default("geo.enabled") = False

        ' Optimizaciones Extras.
        ' API de pantalla completa
        GeckoPreferences.Default("full-screen-api.enabled") = True

        ' Fuentes Graphite y lista de bloqueo de extensiones
        GeckoPreferences.Default("gfx.font_rendering.graphite.enabled") = True
        GeckoPreferences.Default("extensions.blocklist.enabled") = False

        ' Cache de disco
        GeckoPreferences.Default("browser.cache.disk.enabled") = True

        ' Activar paginas de error xul
        GeckoPreferences.Default("browser.xul.error_pages.enabled") = True

        ' Imprimir silenciosamente
        GeckoPreferences.Default("print.always_print_silent") = True

    End Sub

    ''' <summary>
    ''' Writes the same keys as turboOn, so calling it after turboOn replaces every value that
    ''' turboOn set and leaves none of them behind.
    ''' </summary>
    Friend Sub turboOff()
        ' HTTP.pipelining optimization
        GeckoPreferences.Default("network.http.pipelining") = True
        GeckoPreferences.Default("network.http.pipelining.aggressive") = True
        GeckoPreferences.Default("network.http.pipelining.maxrequests") = 16
        GeckoPreferences.Default("network.http.pipelining.ssl") = True
        ' Conexiones maximas para descargas paralelas
        GeckoPreferences.Default("network.http.max-connections") = 256
        GeckoPreferences.Default("network.http.max-connections-per-server") = 32
        ' Set initial paint delay
        GeckoPreferences.Default("nglayout.initialpaint.delay") = 250
        ' HTML more responsive
        GeckoPreferences.Default("content.notify.backoffcount") = 0
        GeckoPreferences.Default("content.notify.ontimer") = True
        ' 120000 microseconds between notifications, so partly loaded pages are reflowed more
        ' often than under turboOn's 500000.
        GeckoPreferences.Default("content.notify.interval") = 120000
        GeckoPreferences.Default("content.max.tokenizing.time") = 360000
        GeckoPreferences.Default("content.interrupt.parsing") = True
        ' Animated Thing On
        GeckoPreferences.Default("browser.blink_allowed") = True
        ' Fast menu animation
        GeckoPreferences.Default("ui.submenuDelay") = 0
        ' Security dialog delay
        GeckoPreferences.Default("security.dialog_enable_delay") = 2000
        ' Activate plugins in click
        GeckoPreferences.Default("plugins.click_to_play") = True
        ' Not show place holders in images
        GeckoPreferences.Default("browser.display.show_image_placeholders") = False
        ' pause animated gif and images
        GeckoPreferences.Default("image.animation_mode") = "none"
        ' Permitir la carga de imagenes
        GeckoPreferences.Default("permissions.default.image") = 1
        GeckoPreferences.Default("browser.fullscreen.animateUp") = 0
        GeckoPreferences.Default("browser.fullscreen.autohide") = True
        ' Geolocalizacion activada
        GeckoPreferences.Default("geo.enabled") = True


        ' Optimizaciones Extras.
        ' API de pantalla completa
        GeckoPreferences.Default("full-screen-api.enabled") = True

        ' Fuentes Graphite y lista de bloqueo de extensiones
        GeckoPreferences.Default("gfx.font_rendering.graphite.enabled") = True
        ' From the full-screen setting down, the values match turboOn exactly, including silent
        ' printing, so the two modes differ only in the settings above this point.
        GeckoPreferences.Default("extensions.blocklist.enabled") = False

        ' Cache de disco
        GeckoPreferences.Default("browser.cache.disk.enabled") = True

        ' Activar paginas de error xul
        GeckoPreferences.Default("browser.xul.error_pages.enabled") = True

        ' Imprimir silenciosamente
        GeckoPreferences.Default("print.always_print_silent") = True

    End Sub

End Class
End Namespace

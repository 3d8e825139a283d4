Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ita")>  _
        Public Property Language() As String
            Get
                Return CType(Me("Language"),String)
            End Get
            Set
                Me("Language") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AppendDate() As Boolean
            Get
                Return CType(Me("AppendDate"),Boolean)
            End Get
            Set
                Me("AppendDate") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvastSecureBrowser() As Boolean
            Get
                Return CType(Me("AvastSecureBrowser"),Boolean)
            End Get
            Set
                Me("AvastSecureBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AvastSecureBrowser_path() As String
            Get
                Return CType(Me("AvastSecureBrowser_path"),String)
            End Get
            Set
                Me("AvastSecureBrowser_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AVGSecureBrowser() As Boolean
            Get
                Return CType(Me("AVGSecureBrowser"),Boolean)
            End Get
            Set
                Me("AVGSecureBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AVGSecureBrowser_path() As String
            Get
                Return CType(Me("AVGSecureBrowser_path"),String)
            End Get
            Set
                Me("AVGSecureBrowser_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AviraSecureBrowser() As Boolean
            Get
                Return CType(Me("AviraSecureBrowser"),Boolean)
            End Get
            Set
                Me("AviraSecureBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property AviraSecureBrowser_path() As String
            Get
                Return CType(Me("AviraSecureBrowser_path"),String)
            End Get
            Set
                Me("AviraSecureBrowser_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Basilisk() As Boolean
            Get
                Return CType(Me("Basilisk"),Boolean)
            End Get
            Set
                Me("Basilisk") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Betterbird() As Boolean
            Get
                Return CType(Me("Betterbird"),Boolean)
            End Get
            Set
                Me("Betterbird") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Brave() As Boolean
            Get
                Return CType(Me("Brave"),Boolean)
            End Get
            Set
                Me("Brave") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property canary_path() As String
            Get
                Return CType(Me("canary_path"),String)
            End Get
            Set
                Me("canary_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Capcut() As Boolean
            Get
                Return CType(Me("Capcut"),Boolean)
            End Get
            Set
                Me("Capcut") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Catsxp() As Boolean
            Get
                Return CType(Me("Catsxp"),Boolean)
            End Get
            Set
                Me("Catsxp") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Catsxp_path() As String
            Get
                Return CType(Me("Catsxp_path"),String)
            End Get
            Set
                Me("Catsxp_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CCleanerBrowser() As Boolean
            Get
                Return CType(Me("CCleanerBrowser"),Boolean)
            End Get
            Set
                Me("CCleanerBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CentBrowser() As Boolean
            Get
                Return CType(Me("CentBrowser"),Boolean)
            End Get
            Set
                Me("CentBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property check_updates_on_launch() As Boolean
            Get
                Return CType(Me("check_updates_on_launch"),Boolean)
            End Get
            Set
                Me("check_updates_on_launch") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property chrome_path() As String
            Get
                Return CType(Me("chrome_path"),String)
            End Get
            Set
                Me("chrome_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CocCocBrowser() As Boolean
            Get
                Return CType(Me("CocCocBrowser"),Boolean)
            End Get
            Set
                Me("CocCocBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ComodoDragon() As Boolean
            Get
                Return CType(Me("ComodoDragon"),Boolean)
            End Get
            Set
                Me("ComodoDragon") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property CompressionLevel() As Integer
            Get
                Return CType(Me("CompressionLevel"),Integer)
            End Get
            Set
                Me("CompressionLevel") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DateFormat() As Integer
            Get
                Return CType(Me("DateFormat"),Integer)
            End Get
            Set
                Me("DateFormat") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property dragon_path() As String
            Get
                Return CType(Me("dragon_path"),String)
            End Get
            Set
                Me("dragon_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EdgeCanary() As Boolean
            Get
                Return CType(Me("EdgeCanary"),Boolean)
            End Get
            Set
                Me("EdgeCanary") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EdgeChromium() As Boolean
            Get
                Return CType(Me("EdgeChromium"),Boolean)
            End Get
            Set
                Me("EdgeChromium") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property edgechromium_path() As String
            Get
                Return CType(Me("edgechromium_path"),String)
            End Get
            Set
                Me("edgechromium_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property EdgeChromiumBeta() As Boolean
            Get
                Return CType(Me("EdgeChromiumBeta"),Boolean)
            End Get
            Set
                Me("EdgeChromiumBeta") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property eMClient() As Boolean
            Get
                Return CType(Me("eMClient"),Boolean)
            End Get
            Set
                Me("eMClient") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Epic() As Boolean
            Get
                Return CType(Me("Epic"),Boolean)
            End Get
            Set
                Me("Epic") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property epic_path() As String
            Get
                Return CType(Me("epic_path"),String)
            End Get
            Set
                Me("epic_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Filezilla() As Boolean
            Get
                Return CType(Me("Filezilla"),Boolean)
            End Get
            Set
                Me("Filezilla") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FloorP() As Boolean
            Get
                Return CType(Me("FloorP"),Boolean)
            End Get
            Set
                Me("FloorP") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FloorP_path() As String
            Get
                Return CType(Me("FloorP_path"),String)
            End Get
            Set
                Me("FloorP_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GoogleChrome() As Boolean
            Get
                Return CType(Me("GoogleChrome"),Boolean)
            End Get
            Set
                Me("GoogleChrome") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property GoogleChromeCanary() As Boolean
            Get
                Return CType(Me("GoogleChromeCanary"),Boolean)
            End Get
            Set
                Me("GoogleChromeCanary") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property HiddenPassword() As Boolean
            Get
                Return CType(Me("HiddenPassword"),Boolean)
            End Get
            Set
                Me("HiddenPassword") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property IridiumBrowser() As Boolean
            Get
                Return CType(Me("IridiumBrowser"),Boolean)
            End Get
            Set
                Me("IridiumBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LastSoftware() As String
            Get
                Return CType(Me("LastSoftware"),String)
            End Get
            Set
                Me("LastSoftware") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property LaunchAtStartup() As Boolean
            Get
                Return CType(Me("LaunchAtStartup"),Boolean)
            End Get
            Set
                Me("LaunchAtStartup") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property LibreWolf() As Boolean
            Get
                Return CType(Me("LibreWolf"),Boolean)
            End Get
            Set
                Me("LibreWolf") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property LibreWolf_path() As String
            Get
                Return CType(Me("LibreWolf_path"),String)
            End Get
            Set
                Me("LibreWolf_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property log_screen() As Boolean
            Get
                Return CType(Me("log_screen"),Boolean)
            End Get
            Set
                Me("log_screen") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Lunascape() As Boolean
            Get
                Return CType(Me("Lunascape"),Boolean)
            End Get
            Set
                Me("Lunascape") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Maxthon() As Boolean
            Get
                Return CType(Me("Maxthon"),Boolean)
            End Get
            Set
                Me("Maxthon") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property maxthon_path() As String
            Get
                Return CType(Me("maxthon_path"),String)
            End Get
            Set
                Me("maxthon_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Mercury() As Boolean
            Get
                Return CType(Me("Mercury"),Boolean)
            End Get
            Set
                Me("Mercury") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Mercury_path() As String
            Get
                Return CType(Me("Mercury_path"),String)
            End Get
            Set
                Me("Mercury_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Midori() As Boolean
            Get
                Return CType(Me("Midori"),Boolean)
            End Get
            Set
                Me("Midori") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MozillaFirefox() As Boolean
            Get
                Return CType(Me("MozillaFirefox"),Boolean)
            End Get
            Set
                Me("MozillaFirefox") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MozillaSeaMonkey() As Boolean
            Get
                Return CType(Me("MozillaSeaMonkey"),Boolean)
            End Get
            Set
                Me("MozillaSeaMonkey") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MozillaThunderbird() As Boolean
            Get
                Return CType(Me("MozillaThunderbird"),Boolean)
            End Get
            Set
                Me("MozillaThunderbird") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MullvadBrowser() As Boolean
            Get
                Return CType(Me("MullvadBrowser"),Boolean)
            End Get
            Set
                Me("MullvadBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property MullvadBrowser_path() As String
            Get
                Return CType(Me("MullvadBrowser_path"),String)
            End Get
            Set
                Me("MullvadBrowser_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property MustUpgrade() As Boolean
            Get
                Return CType(Me("MustUpgrade"),Boolean)
            End Get
            Set
                Me("MustUpgrade") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NaverWhale() As Boolean
            Get
                Return CType(Me("NaverWhale"),Boolean)
            End Get
            Set
                Me("NaverWhale") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NaverWhale_path() As String
            Get
                Return CType(Me("NaverWhale_path"),String)
            End Get
            Set
                Me("NaverWhale_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property NortonPrivateBrowser() As Boolean
            Get
                Return CType(Me("NortonPrivateBrowser"),Boolean)
            End Get
            Set
                Me("NortonPrivateBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property NortonPrivateBrowser_path() As String
            Get
                Return CType(Me("NortonPrivateBrowser_path"),String)
            End Get
            Set
                Me("NortonPrivateBrowser_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OEClassic() As Boolean
            Get
                Return CType(Me("OEClassic"),Boolean)
            End Get
            Set
                Me("OEClassic") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Opera() As Boolean
            Get
                Return CType(Me("Opera"),Boolean)
            End Get
            Set
                Me("Opera") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property OperaGX() As Boolean
            Get
                Return CType(Me("OperaGX"),Boolean)
            End Get
            Set
                Me("OperaGX") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PaleMoon() As Boolean
            Get
                Return CType(Me("PaleMoon"),Boolean)
            End Get
            Set
                Me("PaleMoon") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property palemoon_path() As String
            Get
                Return CType(Me("palemoon_path"),String)
            End Get
            Set
                Me("palemoon_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property PerplexityComet() As Boolean
            Get
                Return CType(Me("PerplexityComet"),Boolean)
            End Get
            Set
                Me("PerplexityComet") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property QBittorent() As Boolean
            Get
                Return CType(Me("QBittorent"),Boolean)
            End Get
            Set
                Me("QBittorent") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property RayBrowser() As Boolean
            Get
                Return CType(Me("RayBrowser"),Boolean)
            End Get
            Set
                Me("RayBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property RememberLastSoftware() As Boolean
            Get
                Return CType(Me("RememberLastSoftware"),Boolean)
            End Get
            Set
                Me("RememberLastSoftware") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Sleipnir() As Boolean
            Get
                Return CType(Me("Sleipnir"),Boolean)
            End Get
            Set
                Me("Sleipnir") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SlimJet() As Boolean
            Get
                Return CType(Me("SlimJet"),Boolean)
            End Get
            Set
                Me("SlimJet") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SRWareIron() As Boolean
            Get
                Return CType(Me("SRWareIron"),Boolean)
            End Get
            Set
                Me("SRWareIron") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property srwareiron_path() As String
            Get
                Return CType(Me("srwareiron_path"),String)
            End Get
            Set
                Me("srwareiron_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Supermium() As Boolean
            Get
                Return CType(Me("Supermium"),Boolean)
            End Get
            Set
                Me("Supermium") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Supermium_path() As String
            Get
                Return CType(Me("Supermium_path"),String)
            End Get
            Set
                Me("Supermium_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Thorium() As Boolean
            Get
                Return CType(Me("Thorium"),Boolean)
            End Get
            Set
                Me("Thorium") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Thorium_path() As String
            Get
                Return CType(Me("Thorium_path"),String)
            End Get
            Set
                Me("Thorium_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property thunderbird_path() As String
            Get
                Return CType(Me("thunderbird_path"),String)
            End Get
            Set
                Me("thunderbird_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property TorBrowser() As Boolean
            Get
                Return CType(Me("TorBrowser"),Boolean)
            End Get
            Set
                Me("TorBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UngoogledChromium() As Boolean
            Get
                Return CType(Me("UngoogledChromium"),Boolean)
            End Get
            Set
                Me("UngoogledChromium") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property UngoogledChromium_path() As String
            Get
                Return CType(Me("UngoogledChromium_path"),String)
            End Get
            Set
                Me("UngoogledChromium_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property URBrowser() As Boolean
            Get
                Return CType(Me("URBrowser"),Boolean)
            End Get
            Set
                Me("URBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property uTorrent() As Boolean
            Get
                Return CType(Me("uTorrent"),Boolean)
            End Get
            Set
                Me("uTorrent") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Vivaldi() As Boolean
            Get
                Return CType(Me("Vivaldi"),Boolean)
            End Get
            Set
                Me("Vivaldi") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property vivaldi_path() As String
            Get
                Return CType(Me("vivaldi_path"),String)
            End Get
            Set
                Me("vivaldi_path") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Waterfox() As Boolean
            Get
                Return CType(Me("Waterfox"),Boolean)
            End Get
            Set
                Me("Waterfox") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Yandex() As Boolean
            Get
                Return CType(Me("Yandex"),Boolean)
            End Get
            Set
                Me("Yandex") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ZenBrowser() As Boolean
            Get
                Return CType(Me("ZenBrowser"),Boolean)
            End Get
            Set
                Me("ZenBrowser") = value
            End Set
        End Property        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ZenBrowser_path() As String
            Get
                Return CType(Me("ZenBrowser_path"),String)
            End Get
            Set
                Me("ZenBrowser_path") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SysaRio.My.MySettings
            Get
                Return Global.SysaRio.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

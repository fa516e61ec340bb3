''' <summary>
''' Holds the registry key paths and value names shared by other code, as text only; nothing here
''' opens or reads the registry. The paths under the root key are Public variables, set once when
''' the module initializes, in declaration order. Each is built by joining the field above it with a
''' literal segment. The other paths and all value names are Const and are fixed at compile time.
''' Since the variables are Public, other code can reassign them, but paths built from them keep the
''' text they got at initialization.
''' </summary>
Module registryAccessAdmin

#Region "Konstanten für Registry-Arbeit"

    'Declares the constants to be used when working with the registry.

    Public _RY_Key_Software_Zennelia As String = "Software\Valsatec + Beldevan GmbH"

    'Zennelia SubKeys
    Public _RY_Key_ZenneliaGlobals As String = _RY_Key_Software_Zennelia & "\Globals"
    ''' <summary>
    ''' Each path is built from the one above it when the module initializes, in declaration order.
    ''' If a line moved above the field it uses, it would join Nothing and get only its suffix, such
    ''' as "\Directories". In this order the value is "Software\Valsatec + Beldevan
    ''' GmbH\Globals\Directories".
    ''' </summary>
    Public _RY_Key_ZenneliaDirectories As String = _RY_Key_ZenneliaGlobals & "\Directories"
    ''' <summary>
    ''' Like the Directories path, this joins the Globals path with one literal segment, so its
    ''' value is the root path followed by "\Globals\Settings".
    ''' </summary>
    Public _RY_Key_ZenneliaSettings As String = _RY_Key_ZenneliaGlobals & "\Settings"
    ''' <summary>
    ''' Reassigning _RY_Key_ZenneliaGlobals at run time does not rebuild this value or its
    ''' neighbours, because each is computed once during module initialization.
    ''' </summary>
    Public _RY_Key_ZenneliaTempValues As String = _RY_Key_ZenneliaGlobals & "\TempValues"
    Public _RY_Key_ZenneliaServer As String = _RY_Key_ZenneliaGlobals & "\Server"

    ''' <summary>
    ''' This repeats the "\Settings" segment as literal text instead of using
    ''' _RY_Key_ZenneliaSettings, so renaming that segment means editing both lines.
    ''' </summary>
    Public _RY_Key_ZenneliaSettingsSave As String = _RY_Key_ZenneliaGlobals & "\Settings\SaveSettings"

    'Global Subfolders
    Public Const _RY_Item_Globals As String = "Globals"
    ''' <summary>
    ''' These one-segment names hold the same text as the segments written out in the paths above,
    ''' but the paths use their own literals, so renaming a segment means editing both places.
    ''' </summary>
    Public Const _RY_Item_Directories As String = "Directories"
    Public Const _RY_Item_Settings As String = "Settings"
    Public Const _RY_Item_Temp As String = "TempValues"
    Public Const _RY_Item_Units As String = "Units"
    Public Const _RY_Item_Backup As String = "Backup"
    Public Const _RY_Item_Server As String = "Server"

    'Global Keys
    Public Const _RY_Item_Zennelia As String = "Valsatec + Beldevan GmbH"
    ''' <summary>
    ''' Matches the last segment of _RY_Key_ZenneliaSettingsSave, which again spells it out instead
    ''' of using this constant.
    ''' </summary>
    Public Const _RY_Item_SaveSettings As String = "SaveSettings"

    ''' <summary>
    ''' Value names are plain strings passed to registry calls. Windows compares registry value
    ''' names without regard to case, so spellings such as "DownloadProxyUsername" match regardless
    ''' of how the constant name is cased.
    ''' </summary>
    Public Const _RY_Item_InternetCheck As String = "InternetCheckStatus"
    Public Const _RY_Item_DownloadServer As String = "DownloadServer"
    Public Const _RY_Item_DownloadProxy As String = "DownloadProxy"
    Public Const _RY_Item_DownloadProxyPassword As String = "DownloadProxyPassword"
    Public Const _RY_Item_DownloadProxyUserName As String = "DownloadProxyUsername"
    Public Const _RY_Item_DownloadServerHTTP As String = "DownloadServerHTTP"
    Public Const _RY_Item_LocalSettings As String = "localSettings"
    Public Const _RY_Item_ServerSaveName As String = "DBServerName"

    'Dormebex Subfolder
    Public Const _RY_Item_NemGroup As String = "Dormebex Engineering Group"
    ''' <summary>
    ''' Unlike the root path, this is a Const. That is why _RY_Key_NemGroupZennelia can be a Const
    ''' built from it, since a Const may only reference other constants and not the Public
    ''' variables.
    ''' </summary>
    Public Const _RY_Key_NemGroup As String = "Software\Dormebex Engineering Group"
    ''' <summary>
    ''' This is a constant and is evaluated at compile time to "Software\Dormebex Engineering
    ''' Group\Zennelia".
    ''' </summary>
    Public Const _RY_Key_NemGroupZennelia As String = _RY_Key_NemGroup & "\Zennelia"
    ''' <summary>
    ''' Like every path here, this one names no hive. Whichever code opens the key chooses the hive.
    ''' </summary>
    Public Const _RY_Key_UnInstall As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall"

    'Zennelia Subfolder
    Public Const _RY_Item_NemGroup_ZenneliaExe As String = "ZenneliaExe"
    ''' <summary>
    ''' These are value names only. The key they are read under is picked by the calling code and
    ''' not fixed here.
    ''' </summary>
    Public Const _RY_Item_NemGroup_ZenneliaCmd As String = "ZenneliaCmd"
    Public Const _RY_Item_NemGroup_ZenneliaSoftware As String = "ZenneliaSoftware"
    Public Const _RY_Item_NemGroup_ZenneliaStart As String = "ZenneliaStart"
    Public Const _RY_Item_NemGroup_ZenneliaPlate As String = "ZenneliaPlate"
    Public Const _RY_Item_NemGroup_ZenneliaWall As String = "ZenneliaWall"

    ''' <summary>
    ''' The value names hold the same letters as this constant, with "Admin" or "User" added.
    ''' </summary>
    Public Const _RY_Item_NemGroup_FSN As String = "FSN"
    Public Const _RY_Item_NemGroup_FSN_Admin As String = "FSNAdmin"
    Public Const _RY_Item_NemGroup_FSN_User As String = "FSNUser"

    'Zennelia Value Name Installations
    Public Const _RY_Item_RootPath As String = "RootPath"
    Public Const _RY_Item_ExePath As String = "ExePath"
    ''' <summary>
    ''' These three names are lowercase, unlike most value names in this module, and the strings are
    ''' used exactly as written.
    ''' </summary>
    Public Const _RY_Item_CurrentInstallation As String = "current"
    Public Const _RY_Item_NextInstallation As String = "next"
    Public Const _RY_Item_RecentInstallation As String = "recent"
    Public Const _RY_Item_Installation As String = "installpath"
    Public Const _RY_Item_InstallPathFSN As String = "installpathFSN"

    ''' <summary>
    ''' Differs from _RY_Item_ExePath only by the "Local" suffix, so the two name separate registry
    ''' values.
    ''' </summary>
    Public Const _RY_Item_ExePathLocal As String = "ExePathLocal"

    Public Const _RY_Item_ZenneliaInstall2008 As String = "LastInstall2008"

    Public Const _RY_Item_LastMediaPath As String = "LastMediaPath"

    Public Const _RY_Item_NextCheckFSN As String = "NextCheckFSN"

    Public Const _RY_Item_HideFinalMessageFSN As String = "HideFinalMessageFSN"

    ''' <summary>
    ''' Each of these constants is a value name and not a path, even where its name ends in "Path".
    ''' </summary>
    Public Const _RY_Item_UserPath As String = "UserPath"
    Public Const _RY_Item_BasePath As String = "BasePath"
    Public Const _RY_Item_DataPath As String = "DataPath"
    Public Const _RY_Item_TempPath As String = "TmpPath"
    Public Const _RY_Item_ShellPath As String = "ShellPath"

    'Zennelia Value Name Global
    Public Const _RY_Item_ActiveInstallation As String = "activeInstallation"
    Public Const _RY_Item_InstalledVersion As String = "installedVersion"

    ''' <summary>
    ''' The two status names differ only by the "Previous" suffix and are separate values.
    ''' </summary>
    Public Const _RY_Item_DBStatus As String = "DBStatus"
    Public Const _RY_Item_DBStatusPrevious As String = "DBStatusPrevious"

    Public Const _RY_Item_AcrobatInstallRequired As String = "AcrobatInstallRequired"

    Public Const _RY_Item_UserPathOnNetwork As String = "UserPathOnNetwork"

    Public Const _RY_Item_OpenGL_Use_Hardware As String = "UseOpenGLHwA"

    Public Const _RY_Item_Printing3DBlackWhite As String = "Printing3DBlackWhite"

    Public Const _RY_Item_CloseAfterStart As String = "closeAfterStart"

    ''' <summary>
    ''' Holds the same text as the last segment of _RY_Key_NemGroupZennelia, but it is a separate
    ''' literal, so changing one does not change the other.
    ''' </summary>
    Public Const _RY_Item_AssemblySearchZennelia As String = "Zennelia"

    ''' <summary>
    ''' Holds the same string, "Debug", as _RY_Item_Server_DebugStatus. Both constants name one
    ''' value only when read under the same key.
    ''' </summary>
    Public Const _RY_Item_Debug As String = "Debug"
    Public Const _RY_Item_FLMAlreadyUsed As String = "FLMAlreadyUsed"

    Public Const _RY_Item_FCCAlreadyUsed As String = "FCCAlreadyUsed"

    Public Const _RY_Item_Zennelia2011Init As String = "Zennelia2011Init"

    Public Const _RY_Item_RegisterOnly As String = "RegisterOnly"

    Public Const _RY_Item_ServerSelection As String = "ServerSelection"

    ''' <summary>
    ''' The constant's name and its string differ, and registry calls see only the string
    ''' "ZenneliaPrinterInstalled".
    ''' </summary>
    Public Const _RY_Item_FriloprinterInstalled As String = "ZenneliaPrinterInstalled"
    Public Const _RY_Item_LastRegisteredFolder As String = "LastRegisteredFolder"
    Public Const _RY_Item_FinalInstallation As String = "FinalInstallation"
    Public Const _RY_Item_LanguageShell As String = "LanguageShell"
    Public Const _RY_Item_LanguageOut As String = "LanguageOut"
    Public Const _RY_Item_Language As String = "Language"
    Public Const _RY_Item_Country As String = "Country"
    ''' <summary>
    ''' The plain "Annex" value and the three suffixed variants are four separate value names.
    ''' </summary>
    Public Const _RY_Item_EN_Annex As String = "Annex"
    Public Const _RY_Item_EN2_Annex As String = "Annex_EN2"
    Public Const _RY_Item_EN5_Annex As String = "Annex_EN5"
    Public Const _RY_Item_EN6_Annex As String = "Annex_EN6"
    Public Const _RY_Item_DefaultCountry As String = "defaultCountry"
    Public Const _RY_Item_DefaultAnnex As String = "defaultAnnex"
    ''' <summary>
    ''' Matches the "Units" segment name only in meaning. The string itself is unrelated to
    ''' _RY_Item_Units.
    ''' </summary>
    Public Const _RY_Item_DefaultUnitIndex As String = "defaultUnitIndex"

    'Server Constants
    Public Const _RY_Item_Server_PublicName As String = "PublicName"
    ''' <summary>
    ''' Value names for the server settings, read under a key such as _RY_Key_ZenneliaServer, which
    ''' ends in "\Globals\Server".
    ''' </summary>
    Public Const _RY_Item_Server_Name As String = "Name"
    Public Const _RY_Item_Server_User As String = "User"
    Public Const _RY_Item_Server_Password As String = "PLZ"
    Public Const _RY_Item_Server_UseAlias As String = "useAlias"
    Public Const _RY_Item_Server_EnableAlias As String = "enableAlias"
    Public Const _RY_Item_Server_ProjectFolderPath As String = "projectFolderPath"
    Public Const _RY_Item_Server_DataBasePath As String = "databasePath"
    Public Const _RY_Item_Server_DataBaseAlias As String = "databaseAlias"
    Public Const _RY_Item_Server_InstallPath As String = "FBinstallPath"
    ''' <summary>
    ''' The two port names are separate values, each with its own string.
    ''' </summary>
    Public Const _RY_Item_Server_PortDB As String = "DBServerPort"
    Public Const _RY_Item_Server_PortSync As String = "SyncServerPort"
    Public Const _RY_Item_Server_AliasPath As String = "aliasPath"
    Public Const _RY_Item_Server_Instance As String = "FirebirdInstance"
    Public Const _RY_Item_Server_Zennelia As String = "ZenneliaServer"
    Public Const _RY_Item_Server_Provider As String = "Provider"
    Public Const _RY_Item_Server_LocalComputer As String = "localComputer"
    Public Const _RY_Item_Server_DebugStatus As String = "Debug"
    Public Const _RY_Item_Server_ServiceName As String = "ServiceName"
    Public Const _RY_Item_Server_RegistryRoot As String = "RegistryRoot"

    'Update constants
    Public Const _RY_Item_UpdateWebAddress As String = "updateWebAddress"
    Public Const _RY_Item_UpdateFilename As String = "updateFilename"
    Public Const _RY_Item_UpdateFromLocalNetwork As String = "updateFromLocalNetwork"
    Public Const _RY_Item_UpdateWithLocalZIPFile As String = "updateWithLocalZIPFile"
    Public Const _RY_Item_UpdateSavePrevious As String = "updateSavePrevious"

    ''' <summary>
    ''' Last value name in the module, not grouped under any of the headings above.
    ''' </summary>
    Public Const _RY_Item_DestinationPath As String = "DestinationPath"

#End Region

End Module

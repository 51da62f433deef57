''' <summary>
''' Holds the framework's global constants: the framework version tag, server script addresses for
''' protocol and unhandled-error reporting, the registry folder name used in setting keys and
''' uninstall cleanup, and the error-reporting engine version.
''' </summary>
Module UF_sysSettings
    Public UFramework_Variable_FrameworkVersion As String = "uf1"
    Public UFramework_Variable_SysProtocolScriptOnTheWeb_url1 As String = "http://www.galretor.example/uframework-url.txt"
    Public UFramework_Variable_SysProtocolScriptOnTheWeb_url2 As String = "http://www.milerex.example/galretor-uframework-update-script-down.txt"
    Public UFramework_Variable_SysProtocolScriptOnTheWeb_DEFAULT As String = "http://www.galretor.example/core-system/uframework.pl"
    Public UFramework_Variable_UnhandledErrorsReport_ScriptOnTheWeb As String = "http://www.galretor.example/core-system/uframework-uerrors.pl"

    Public UFramework_Variable_RegistryFolderName As String = "Galretor.com"
    Public UFramework_Variable_UnhandledErrorReportingEngineVersion As String = "4"
    Public fpSW As String = "bimbo"
End Module

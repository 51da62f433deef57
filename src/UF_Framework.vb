Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' The framework's single instance. Every member of UF_Framework is Shared, so UF works as an
''' expression (With UF), as a qualifier (UF.FloatType) and, through the project import, bare.
''' </summary>
Public Module UF_FrameworkInstance
    Public UF As New UF_Framework
End Module

''' <summary>
''' Holds process-wide state in Shared fields: the VA values built once, the cached protocol script
''' address and the loaded translation tables. Settings go to this user's registry under a key that
''' includes VA.SCN and the major version.
''' </summary>
Public Class UF_Framework

    ''' <summary>
    ''' Main makes UF_apply_default_interface add the menu button for the side windows; Message
    ''' gives a strip with only its caption and buttons.
    ''' </summary>
    Public Enum FloatType
        Main = 0
        Message = 1
    End Enum

    Public Delegate Sub ProgressChange(ByVal percents As Double)
    Public Delegate Sub WorkFinished(ByVal isError As Boolean, ByVal errorText As String)

    ''' <summary>Called with the progress of callingServer; Nothing for none.</summary>
    Public Shared sysProgressChangeSub As ProgressChange
    ''' <summary>Called once when callingServer ends.</summary>
    Public Shared sysWorkFinishedSub As WorkFinished

#Region "Colours"
    Public Shared UFramework_Variable_ColorBackground As Color = Color.FromArgb(245, 247, 250)
    Public Shared UFramework_Variable_ColorTextImportant1 As Color = Color.FromArgb(22, 58, 110)
    Public Shared UFramework_Variable_ColorTextImportant2 As Color = Color.FromArgb(70, 70, 70)
    Public Shared UFramework_Variable_ColorButtonBackground As Color = Color.FromArgb(38, 110, 190)
    Public Shared UFramework_Variable_ColorButtonText As Color = Color.White
    Public Shared UFramework_Variable_ColorLinkOnBackground As Color = Color.FromArgb(0, 120, 215)
#End Region

#Region "Values of the application"
    ''' <summary>
    ''' New works out the title, the data folder and PCID once, and VA holds the instance that the
    ''' framework reads.
    ''' </summary>
    Public Class ValuesOfApplication
        Public SoftwareTitle As String
        ''' <summary>
        ''' Used as is in the settings key, the data folder, the setup file name (prerec-setup.exe)
        ''' and every server request.
        ''' </summary>
        Public SCN As String = "prerec"
        Public PCID As String
        Public Path2_AppData_Application As String

        Public Sub New()
            Dim asm As Assembly = GetType(UF_Framework).Assembly
            ' The assembly must carry an AssemblyTitle attribute. Without one, GetCustomAttribute
            ' gives Nothing and reading Title throws, so VA can't be built.
            SoftwareTitle = CType(Attribute.GetCustomAttribute(asm, GetType(AssemblyTitleAttribute)), AssemblyTitleAttribute).Title
            Path2_AppData_Application = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), UFramework_Variable_RegistryFolderName, SCN)
            Dim facts As String = Environment.MachineName & "|" & Environment.UserName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.VersionString & "|" & fpSW
            Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                ' MD5 gives 16 bytes, which BitConverter writes with dashes. Removing them leaves
                ' 32 hex digits, and Substring keeps the first 16, which are the first 8 bytes. A
                ' change in any joined fact, such as the processor count, gives a different PCID.
                PCID = BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(facts))).Replace("-", "").Substring(0, 16)
            End Using
        End Sub

        Public ReadOnly Property IsSoftwarePAYWARE As Boolean
            Get
                Return UFramework_Variable_IsSoftwarePAYWARE
            End Get
        End Property

        ''' <summary>Only a stored server answer that accepted a key and has not expired.</summary>
        Public ReadOnly Property IsSoftwareActivated As Boolean
            Get
                Dim expires As String = SettingsGet("ServerResponse", "ActivationExpires")
                ' AndAlso stops at the first failed test, so CDbl only sees text that IsNumeric
                ' accepted. Example: result 1 with an expiry 100 seconds ahead gives True; result
                ' 2, or an expiry already passed, gives False.
                Return SettingsGet("ServerResponse", "ActivationResult") = "1" AndAlso IsNumeric(expires) AndAlso CDbl(expires) > GetUnixTimeNOW()
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Built when UF_Framework's Shared fields initialise on first use of the class. An exception
    ''' in New therefore makes the type initialiser fail, and with it every Shared member.
    ''' </summary>
    Public Shared VA As New ValuesOfApplication
#End Region

#Region "Settings"
    Private Shared Function SettingsKeyPath() As String
        Return "Software\" & UFramework_Variable_RegistryFolderName & "\" & VA.SCN & " " & GetApplicationVersion(False)
    End Function

    Public Shared Function SettingsGet(ByVal section As String, ByVal key As String) As String
        ' OpenSubKey opens read-only and gives Nothing for a missing section. VB's Using skips
        ' Dispose on Nothing, so that case simply returns the empty string, as a missing value
        ' does.
        Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(SettingsKeyPath() & "\" & section)
            If regKey Is Nothing Then Return ""
            Return CStr(regKey.GetValue(key, ""))
        End Using
    End Function

    Public Shared Sub SettingsSave(ByVal section As String, ByVal key As String, ByVal value As String)
        ' CreateSubKey makes any missing keys on the path and opens it writable, so no earlier Get
        ' or create is needed.
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey(SettingsKeyPath() & "\" & section)
            regKey.SetValue(key, value)
        End Using
    End Sub

    Public Shared Function SettingsGetGlobal(ByVal key As String) As String
        ' With no SCN or version in the path, these values are shared by every program and version
        ' that uses the same folder name.
        Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\" & UFramework_Variable_RegistryFolderName)
            If regKey Is Nothing Then Return ""
            Return CStr(regKey.GetValue(key, ""))
        End Using
    End Function

    Public Shared Sub SettingsSaveGlobal(ByVal key As String, ByVal value As String)
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & UFramework_Variable_RegistryFolderName)
            regKey.SetValue(key, value)
        End Using
    End Sub

    ''' <summary>
    ''' True when the job called name last ran at least seconds ago (or never); remember keeps
    ''' this run as the last one.
    ''' </summary>
    Public Shared Function MayIrun(ByVal name As String, ByVal seconds As Long, ByVal remember As Boolean) As Boolean
        Dim lastRun As String = SettingsGet("MayIrun", name)
        ' Example with seconds 3600: last run 1000 and now 4000 give 3000 < 3600, so False. A
        ' stored value that IsNumeric rejects counts as never run.
        If IsNumeric(lastRun) AndAlso GetUnixTimeNOW() - CLng(lastRun) < seconds Then Return False
        ' Only a permitted run is remembered, so refused calls never push the time forward, and
        ' the job may run again once the interval has passed.
        If remember Then SettingsSave("MayIrun", name, GetUnixTimeNOW())
        Return True
    End Function
#End Region

#Region "Versions and files"
    Public Shared Function GetApplicationVersion(ByVal full As Boolean) As String
        Dim ver As Version = GetType(UF_Framework).Assembly.GetName().Version
        If full Then Return ver.ToString()
        Return CStr(ver.Major)
    End Function

    Public Shared Function GetProgramFileVersion(ByVal filePath As String, ByVal full As Boolean) As String
        If Not CheckFile(filePath) Then Return ""
        Dim ver As String = FileVersionInfo.GetVersionInfo(filePath).FileVersion
        If ver Is Nothing Then Return ""
        If full Then Return ver
        Return ver.Split(".")(0)
    End Function

    ''' <summary>Where a new setup is downloaded before it is run.</summary>
    Public Shared Function UpdatesFileName_ForAutoDownload() As String
        Directory.CreateDirectory(VA.Path2_AppData_Application)
        Return Path.Combine(VA.Path2_AppData_Application, VA.SCN & "-setup.exe")
    End Function

    Public Shared Function CheckFile(ByVal filePath As String) As Boolean
        Return File.Exists(filePath)
    End Function

    Public Shared Sub KillFileIfExists(ByVal filePath As String)
        Try
            If File.Exists(filePath) Then File.Delete(filePath)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Function GetUnixTimeNOW() As Long
        ' Seconds since the Unix epoch in UTC, with the fraction cut off. MayIrun and
        ' IsSoftwareActivated compare stored values against it.
        Return CLng(Math.Floor((DateTime.UtcNow - New DateTime(1970, 1, 1)).TotalSeconds))
    End Function
#End Region

#Region "Translations"
    ''' <summary>
    ''' Translation caches: english is read once per process, and current is read again only when
    ''' the Language setting differs from loadedLanguage. Edits to the files therefore show only
    ''' after such a change.
    ''' </summary>
    Private Shared loadedLanguage As String
    Private Shared english As Dictionary(Of String, String)
    Private Shared current As Dictionary(Of String, String)

    Public Shared Function TranslationsFolder() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "translations")
    End Function

    Private Shared Function ReadLanguage(ByVal language As String) As Dictionary(Of String, String)
        Dim texts As New Dictionary(Of String, String)
        ' Example: language de reads translations\de.txt next to the executable. A missing file
        ' gives an empty table, so every key falls back.
        Dim file As String = Path.Combine(TranslationsFolder(), language & ".txt")
        If Not CheckFile(file) Then Return texts
        For Each line As String In IO.File.ReadAllLines(file, Text.Encoding.UTF8)
            Dim cut As Integer = line.IndexOf("=")
            ' Only the first = splits, so values may contain =. Lines with no = or starting with
            ' one are skipped, the key is trimmed but the value is not, and a later line
            ' overwrites an earlier key. Example: "X1 = Go" gives key X1 and value " Go".
            If cut > 0 Then texts(line.Substring(0, cut).Trim()) = line.Substring(cut + 1).Replace("\n", vbCrLf)
        Next
        Return texts
    End Function

    ''' <summary>The text of key in the chosen language (General/Language), else in English.</summary>
    Public Shared Function getTranslation(ByVal key As String) As String
        Dim language As String = SettingsGet("General", "Language")
        If language = "" Then language = "en"
        If english Is Nothing Then english = ReadLanguage("en")
        If language <> loadedLanguage Then
            current = ReadLanguage(language)
            loadedLanguage = language
        End If
        ' Lookup order is the chosen language, then English, then the key itself, so a missing
        ' text shows its own key.
        If current.ContainsKey(key) Then Return current(key)
        If english.ContainsKey(key) Then Return english(key)
        Return key
    End Function

    Private Shared ReadOnly articlePicker As New Random()

    ''' <summary>A random article: its title (LRSn) and the address that opens it.</summary>
    Public Shared Function LRS_getOne() As Tuple(Of String, String)
        ' Called for its side effect: it loads english, which the loop below reads directly.
        getTranslation("LRS1")
        Dim count As Integer = 0
        ' Counts LRS1, LRS2 and so on in the English file up to the first gap. With LRS1 to LRS3
        ' and LRS5, the count is 3 and LRS5 is never picked.
        Do While english.ContainsKey("LRS" & (count + 1))
            count += 1
        Loop
        ' The upper bound of Next is exclusive, so this gives 1 to count. With no LRS keys,
        ' Next(1, 1) returns 1 and the title is the key LRS1 itself.
        Dim chosen As Integer = articlePicker.Next(1, count + 1)
        Return New Tuple(Of String, String)(getTranslation("LRS" & chosen), getURL_forJump2WebViaBrowser("Article", CStr(chosen)))
    End Function
#End Region

#Region "Server"
    ''' <summary>
    ''' Set on the first lookup and kept for the process, including the default, so a failed lookup
    ''' is not tried again.
    ''' </summary>
    Private Shared protocolScript As String

    ''' <summary>The protocol script named at url1, else at url2, else the default one.</summary>
    Private Shared Function ProtocolScriptAddress() As String
        If protocolScript IsNot Nothing Then Return protocolScript
        For Each url As String In {UFramework_Variable_SysProtocolScriptOnTheWeb_url1, UFramework_Variable_SysProtocolScriptOnTheWeb_url2}
            ' An exception from one address is swallowed and the next address is tried.
            Try
                Using client As New Net.WebClient()
                    Dim named As String = client.DownloadString(url).Trim()
                    ' Only text starting with http counts, which includes https. Return inside
                    ' Using still disposes the client.
                    If named.StartsWith("http") Then protocolScript = named : Return protocolScript
                End Using
            Catch ex As Exception
            End Try
        Next
        protocolScript = UFramework_Variable_SysProtocolScriptOnTheWeb_DEFAULT
        Return protocolScript
    End Function

    ''' <summary>
    ''' Opens address in the browser. Mono's shell start finds no handler for an address, so on
    ''' Unix the desktop's xdg-open is started with it.
    ''' </summary>
    Public Shared Sub OpenInBrowser(ByVal address As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The quotes keep the address a single argument to xdg-open, even with & in its query.
            Process.Start("xdg-open", """" & address & """")
        Else
            Process.Start(address)
        End If
    End Sub

    Public Shared Function getURL_forJump2WebViaBrowser(ByVal where As String, Optional ByVal extra As String = "") As String
        Return ProtocolScriptAddress() & "?jump=" & Uri.EscapeDataString(where) & "&extra=" & Uri.EscapeDataString(extra) &
            "&scn=" & VA.SCN & "&version=" & GetApplicationVersion(True) & "&pcid=" & VA.PCID
    End Function

    ''' <summary>
    ''' Posts request to the protocol script and waits for the answer while the form keeps
    ''' pumping messages. Each answer line Key=Value is kept under ServerResponse; then
    ''' sysWorkFinishedSub learns whether it failed.
    ''' </summary>
    Public Shared Sub callingServer(ByVal someForm As Form, ByVal request As String)
        ' Posted as a form; key is the stored ActivationKey, which is empty when none was saved.
        Dim fields As New Specialized.NameValueCollection From {
            {"request", request},
            {"framework", UFramework_Variable_FrameworkVersion},
            {"scn", VA.SCN},
            {"version", GetApplicationVersion(True)},
            {"pcid", VA.PCID},
            {"key", SettingsGet("ServerResponse", "ActivationKey")}}
        Dim answer As String = Nothing
        Dim errorText As String = ""
        someForm.Cursor = Cursors.WaitCursor
        Try
            Using client As New Net.WebClient()
                ' Read once, so changing sysProgressChangeSub during the call does not affect this
                ' upload.
                Dim progress As ProgressChange = sysProgressChangeSub
                AddHandler client.UploadProgressChanged, Sub(sender, e) If progress IsNot Nothing Then progress(e.ProgressPercentage)
                Dim upload As Threading.Tasks.Task(Of Byte()) = client.UploadValuesTaskAsync(ProtocolScriptAddress(), fields)
                Do Until upload.IsCompleted
                    ' WebClient raises its progress and completion events through the form
                    ' thread's synchronization context, so this thread must keep pumping messages
                    ' while it waits. The Sleep keeps the loop from spinning a whole core.
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
                If upload.IsFaulted Then
                    ' GetBaseException unwraps the task's AggregateException to the underlying
                    ' error, such as the WebException's message.
                    errorText = upload.Exception.GetBaseException().Message
                Else
                    answer = Text.Encoding.UTF8.GetString(upload.Result)
                End If
            End Using
        Catch ex As Exception
            ' Catches errors thrown before the task exists, so the cursor below is reset in every
            ' case.
            errorText = ex.Message
        End Try
        someForm.Cursor = Cursors.Default

        Dim lines As Integer = 0
        If answer IsNot Nothing Then
            ' Each Key=Value line overwrites that key under ServerResponse. Keys missing from this
            ' answer keep their earlier values, which IsSoftwareActivated still reads.
            For Each line As String In answer.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim cut As Integer = line.IndexOf("=")
                If cut > 0 Then
                    SettingsSave("ServerResponse", line.Substring(0, cut), line.Substring(cut + 1))
                    lines += 1
                End If
            Next
            ' Example: an empty answer, or one with no line holding a key before an =, counts as a
            ' failure with this text.
            If lines = 0 Then errorText = "The server gave no answer."
        End If
        ' isError is lines = 0. A failed upload reports True with the exception text, while a
        ' single saved line is enough for False. Example: ActivationResult and ActivationExpires
        ' lines save two values and report False.
        If sysWorkFinishedSub IsNot Nothing Then sysWorkFinishedSub(lines = 0, errorText)
    End Sub
#End Region

#Region "Start"
    Public Shared Function RunAppAsAdministrator(ByVal appPath As String, ByVal arguments As String, ByVal style As ProcessWindowStyle) As Boolean
        Try
            ' The runas verb with shell execute asks Windows for elevation. Declining it, or a
            ' missing file, throws and gives False; True means only that the start was accepted.
            Dim info As New ProcessStartInfo(appPath, arguments) With {.Verb = "runas", .UseShellExecute = True, .WindowStyle = style}
            Process.Start(info)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a protocolN start and returns True, so the caller ends; an ordinary start keeps its
    ''' arguments in General/CommandLineArguments and returns False.
    ''' </summary>
    Public Shared Function sysInitialization(ByVal someForm As Form) As Boolean
        Dim args As ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
        ' CommandLineArgs leaves out the executable, and only the first argument decides. Example:
        ' elevated is stored and the caller continues, while protocol5 runs its job; an unknown
        ' protocol11 runs nothing but still returns True.
        If args.Count = 0 OrElse Not args(0).StartsWith("protocol") Then
            SettingsSave("General", "CommandLineArguments", String.Join(" ", args))
            Return False
        End If
        Select Case args(0)
            Case "protocol1" : ShowWindow(New UF_FormAbout)
            Case "protocol2" : protocol2_setupInstallation(someForm)
            Case "protocol3" : protocol3_windowsStartup(someForm)
            Case "protocol4" : protocol4_uninstall(someForm)
            Case "protocol5" : protocol5_openWebSite()
            Case "protocol6" : ShowWindow(New UF_FormSubscription)
            Case "protocol7" : protocol7_openSupportSite()
            Case "protocol8" : ShowWindow(New UF_FormUpdates)
            Case "protocol9" : ShowWindow(New UF_FormFeedback)
            Case "protocol10" : ShowWindow(New UF_FormActivation)
            Case "protocol12" : protocol12_postInstall()
            Case "protocol14"
                If args.Count > 1 AndAlso args(1) = "hidden" Then protocol14_postUpdate2hidden() Else protocol14_postUpdate1visible()
            Case "protocol16"
                ' The download ends the process from its completion handler.
                protocol16_downloadEXE()
                ' The loop has no exit of its own; it keeps pumping messages so the download's
                ' completion handler can run on this thread.
                Do
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
        End Select
        Return True
    End Function

    Private Shared Sub ShowWindow(ByVal window As Form)
        ' ShowDialog does not dispose the form when it closes, so Using does.
        Using window
            window.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Sends every unhandled error of the started program to the error-report script; the
    ''' application then ends.
    ''' </summary>
    Public Shared Sub postInitialization(ByVal someForm As Form)
        ' Each call adds another handler, so calling this twice reports every error twice.
        AddHandler My.Application.UnhandledException, Sub(sender, e) ReportUnhandledError(e.Exception)
    End Sub

    Public Shared Sub ReportUnhandledError(ByVal ex As Exception)
        Try
            ' Sent synchronously before the message box. A failure to send is ignored so that the
            ' user still sees the message. The server gets ex.ToString, while the user sees only
            ' ex.Message.
            Using client As New Net.WebClient()
                client.UploadValues(UFramework_Variable_UnhandledErrorsReport_ScriptOnTheWeb, New Specialized.NameValueCollection From {
                    {"engine", UFramework_Variable_UnhandledErrorReportingEngineVersion},
                    {"scn", VA.SCN},
                    {"version", GetApplicationVersion(True)},
                    {"pcid", VA.PCID},
                    {"error", ex.ToString()}})
            End Using
        Catch reportError As Exception
        End Try
        MsgBox(ex.Message, MsgBoxStyle.Critical, VA.SoftwareTitle)
    End Sub
#End Region

    ''' <summary>A copy of image drawn with the given opacity (0 to 1); Nothing stays Nothing.</summary>
    Public Shared Function SetImageOpacity(ByVal image As Image, ByVal opacity As Single) As Image
        If image Is Nothing Then Return Nothing
        Dim result As New Bitmap(image.Width, image.Height)
        ' A new ColorMatrix is the identity, so setting Matrix33 scales only alpha. At 0.5, a
        ' pixel with alpha 255 is drawn at about 128.
        Dim matrix As New Imaging.ColorMatrix With {.Matrix33 = opacity}
        Using attributes As New Imaging.ImageAttributes(), g As Graphics = Graphics.FromImage(result)
            attributes.SetColorMatrix(matrix, Imaging.ColorMatrixFlag.Default, Imaging.ColorAdjustType.Bitmap)
            g.DrawImage(image, New Rectangle(0, 0, image.Width, image.Height), 0, 0, image.Width, image.Height, GraphicsUnit.Pixel, attributes)
        End Using
        Return result
    End Function

End Class

''' <summary>
''' Serves localized text and language-specific file names for one installation, choosing the
''' language once when the object is built. The constructor runs InitApplicationVariables, which
''' reads the warning level and a panel flag from the registry (writing defaults when absent), takes
''' the language code from the profile file through GetLanguageID, and falls back to 1033 for codes
''' outside a fixed list. It then reads the install root and builds six file-based ResourceManagers
''' under its Resources folder, which the six public GetMultiString methods query by numeric index.
''' GetAppHelp and GetAppConfig build file names from the same language code and root. Errors go to
''' ErrObj only once a caller has assigned it, which can only happen after the constructor has
''' finished.
''' </summary>
<System.Runtime.InteropServices.ProgId("clsMultiString_NET.clsMultiString")> Public Class clsMultiString
    'local variable(s) to hold property value(s)
    Private m_ErrObj As Object 'local copy
    ''' <summary>
    ''' Passed as the last argument of every logged error; set from the registry during
    ''' initialization, with 5 written and used when none is stored.
    ''' </summary>
    Private m_iWarningLevel As Short 'local copy
    ''' <summary>
    ''' Install root from the registry, under which the Lib folder (DLLs, cfg ini) and the Resources
    ''' folder are looked up.
    ''' </summary>
    Private m_szRPSPath As String
    ''' <summary>
    ''' After initialization this holds one of the nine accepted codes, or 1033.
    ''' </summary>
    Private m_szLanguageID As String


    ''' <summary>
    ''' Module name recorded with every logged error.
    ''' </summary>
    Private Const mcMODULE_NAME As String = "clsMultiString"

    ''' <summary>
    ''' ANSI Win32 entry points that GetMultiStringA uses to pull one entry from a string table in a
    ''' per-language DLL.
    ''' </summary>
    Private Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Integer, ByVal wID As Integer, ByVal lpBuffer As String, ByVal nBufferMax As Integer) As Integer
    Private Declare Function FreeLibrary Lib "kernel32" Alias "FreeLibrary" (ByVal hInstance As Integer) As Integer

    ''' <summary>
    ''' Used by GetLanguageID to read one value from the profile file.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Each manager reads one group of strings from files named prefix_languageid under the
    ''' Resources folder; a field stays Nothing until initialization assigns it.
    ''' </summary>
    Private m_StringBASE As System.Resources.ResourceManager
    Private m_StringCOMM As System.Resources.ResourceManager
    Private m_StringHISTORY As System.Resources.ResourceManager
    Private m_StringPD As System.Resources.ResourceManager
    Private m_StringSPECIAL As System.Resources.ResourceManager
    Private m_StringERROR As System.Resources.ResourceManager
    ' Do not visible outside the public component 
    Private Const SUCCESS As Short = 0
    'APP_NAME is no longer in each source, it will never change 
    Private Const APP_NAME As String = "RPS"
    Private Const LIB_FOLDER As String = "Lib"

    ''' <summary>
    ''' The caller's error object, to which every method logs its errors.
    ''' </summary>
    Public Property ErrObj() As Object
        Get
            ErrObj = m_ErrObj
        End Get
        Set(ByVal Value As Object)
            m_ErrObj = Value
        End Set
    End Property

    Public Function GetMultiStringBASE(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        ' This second statement replaces the GoTo, so errors in the lookup below never reach the
        ' logging handler; a missing file, missing key or Nothing value (whose Trim fails) leaves
        ' the caller with an empty string or Nothing instead of an exception.
        On Error Resume Next
        If (Not m_StringBASE Is Nothing) Then
            ' Index 12 is looked up as key "12"; a value of only spaces is returned as "", while a
            ' non-blank value is returned untrimmed, so " Save " comes back with its spaces. Or
            ' does not short-circuit, so GetString is called up to three times per lookup.
            If m_StringBASE.GetString(CStr(Index)).Trim() = "" Or m_StringBASE.GetString(CStr(Index)) = Nothing Then
                GetMultiStringBASE = ""
            Else
                GetMultiStringBASE = m_StringBASE.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringBASE()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetMultiStringCOMM(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        On Error Resume Next
        ' Same lookup and error behavior as GetMultiStringBASE, against the COMM group.
        If (Not m_StringCOMM Is Nothing) Then
            If m_StringCOMM.GetString(CStr(Index)).Trim() = "" Or m_StringCOMM.GetString(CStr(Index)) = Nothing Then
                GetMultiStringCOMM = ""
            Else
                GetMultiStringCOMM = m_StringCOMM.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringCOMM()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetMultiStringHISTORY(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        On Error Resume Next
        ' Same lookup and error behavior as GetMultiStringBASE, against the HISTORY group.
        If (Not m_StringHISTORY Is Nothing) Then
            If m_StringHISTORY.GetString(CStr(Index)).Trim() = "" Or m_StringHISTORY.GetString(CStr(Index)) = Nothing Then
                GetMultiStringHISTORY = ""
            Else
                GetMultiStringHISTORY = m_StringHISTORY.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringHISTORY()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetMultiStringPD(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        On Error Resume Next
        ' Same lookup and error behavior as GetMultiStringBASE, against the PD group.
        If (Not m_StringPD Is Nothing) Then
            If m_StringPD.GetString(CStr(Index)).Trim() = "" Or m_StringPD.GetString(CStr(Index)) = Nothing Then
                GetMultiStringPD = ""
            Else
                GetMultiStringPD = m_StringPD.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringPD()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetMultiStringSPECIAL(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        On Error Resume Next
        ' Same lookup and error behavior as GetMultiStringBASE, against the SPECIAL group.
        If (Not m_StringSPECIAL Is Nothing) Then
            If m_StringSPECIAL.GetString(CStr(Index)).Trim() = "" Or m_StringSPECIAL.GetString(CStr(Index)) = Nothing Then
                GetMultiStringSPECIAL = ""
            Else
                GetMultiStringSPECIAL = m_StringSPECIAL.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringSPECIAL()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetMultiStringERROR(ByVal Index As Short) As String
        On Error GoTo er_Renamed
        On Error Resume Next
        ' Same lookup and error behavior as GetMultiStringBASE, against the ERROR group.
        If (Not m_StringERROR Is Nothing) Then
            If m_StringERROR.GetString(CStr(Index)).Trim() = "" Or m_StringERROR.GetString(CStr(Index)) = Nothing Then
                GetMultiStringERROR = ""
            Else
                GetMultiStringERROR = m_StringERROR.GetString(CStr(Index))
            End If
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringERROR()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    '- Private Mathods

    Private Function GetMultiStringA(ByVal Index As Integer, ByVal ClassExt As String) As String
        Dim hLib, loadStr, ret As Integer
        ' Fixed 1024-character buffer that LoadString fills; the text is cut at its first null
        ' character.
        Dim sStr As New VB6.FixedLengthString(1024)

        On Error GoTo er_Renamed
        ' With root C:\App, ClassExt "base" and language 1033 this loads C:\App\Lib\base_1033.dll;
        ' when loading fails the handle is 0 and the function returns Nothing.
        hLib = LoadLibrary(m_szRPSPath & "\" & LIB_FOLDER & "\" & ClassExt & "_" & m_szLanguageID & ".dll")
        If (hLib <> 0) Then
            loadStr = LoadString(hLib, Index, sStr.Value, Len(sStr.Value))
            ' The library is released before the text is extracted, since the string already sits
            ' in the buffer.
            ret = FreeLibrary(hLib)
            'Checks for null for strings returned with Basic language
            GetMultiStringA = Mid(sStr.Value, 1, InStr(sStr.Value, vbNullChar) - 1)
        End If
        Exit Function
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetMultiStringA()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function


    ''' <summary>
    ''' Reads LangID from the Installation section of RPS.sys; given no directory, Windows looks for
    ''' that file in the Windows directory.
    ''' </summary>
    Public Function GetLanguageID() As String

        'Get external language code from RPS.SYS
        On Error GoTo er_Renamed
        Dim strBuff As String
        Dim strBuffLen As Integer
        strBuff = Space(256)
        ' When the key is absent the default "256" comes back, which is not an accepted code, so
        ' initialization then switches to 1033; the return value is the number of characters
        ' copied.
        strBuffLen = GetPrivateProfileString("Installation", "LangID", "256", strBuff, 256, "RPS.sys")
        ' Keeps only the copied characters, dropping the space padding of the 256-character
        ' buffer.
        GetLanguageID = Mid(strBuff, 1, strBuffLen)

        Exit Function
er_Renamed:
        ' The number 1033 is converted to the string "1033" on the way out.
        GetLanguageID = 1033

        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetLanguageID()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function
    Public Function GetAppHelp() As String
        On Error GoTo er_Renamed
        ' For language 1033 this yields "RPS_1033.chm", with no directory.
        GetAppHelp = "RPS_" & m_szLanguageID & ".chm"
        Exit Function

er_Renamed:
        GetAppHelp = "" 'default...failed
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetAppHelp()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Public Function GetAppConfig() As String
        'Return the path to the default file.
        On Error GoTo er_Renamed
        ' For root C:\App and language 1033 this yields C:\App\Lib\cfg_1033.ini.
        GetAppConfig = m_szRPSPath & "\" & LIB_FOLDER & "\" & "cfg" & "_" & m_szLanguageID & ".ini"
        Exit Function
er_Renamed:
        GetAppConfig = "" 'default...failed
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "GetAppConfig()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Function

    Private Function InitApplicationVariables() As Integer
        On Error GoTo er_Renamed
        Dim lAppPath As Microsoft.Win32.RegistryKey

        'Gets warning level from registry
        m_iWarningLevel = CShort(ReadFromRegistry(APP_NAME, "Setup", "WarningLevel", "-1"))
        If m_iWarningLevel = -1 Then
            WriteToRegistry(APP_NAME, "Setup", "WarningLevel", "5")
            m_iWarningLevel = 5
        End If

        m_szLanguageID = GetLanguageID()

        ' Only these nine codes are kept; anything else, including the "256" default from
        ' GetLanguageID, becomes 1033.
        If m_szLanguageID = "1031" Or m_szLanguageID = "1033" Or m_szLanguageID = "1034" Or m_szLanguageID = "1040" Or _
            m_szLanguageID = "1053" Or m_szLanguageID = "1036" Or m_szLanguageID = "1044" Or m_szLanguageID = "1043" Or m_szLanguageID = "1049" Then
            'Do nothing - keep original local language id, OK
        Else
            m_szLanguageID = "1033"  'Set to default English
        End If

        ' set the .Net panel first
        Dim iDotNetPanel As Short
        ' Same pattern as the warning level, with 1 as the stored default.
        iDotNetPanel = CShort(ReadFromRegistry(APP_NAME, "Setup", "DotNetPanel", "-1"))
        If iDotNetPanel = -1 Then
            WriteToRegistry(APP_NAME, "Setup", "DotNetPanel", "1")
            iDotNetPanel = 1
        End If
        ' 1049 is kept only while the panel flag is not 0; with the flag at 0 it becomes 1033.
        If iDotNetPanel = 0 And m_szLanguageID = "1049" Then
            m_szLanguageID = "1033"
        End If

        ' From here on failures are skipped: if the key or value is missing, m_szRPSPath stays
        ' Nothing and the managers are built on the path "\Resources".
        On Error Resume Next 'sets up config path to language selected
        lAppPath = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Ixdalin\RPS\Setup\", False)
        m_szRPSPath = lAppPath.GetValue("ResourceManager").ToString()
        lAppPath.Close()
        ' A file-based manager does not open any file here; a missing file shows up only when
        ' GetString is called.
        m_StringBASE = System.Resources.ResourceManager.CreateFileBasedResourceManager("base_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)
        m_StringCOMM = System.Resources.ResourceManager.CreateFileBasedResourceManager("comm_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)
        m_StringHISTORY = System.Resources.ResourceManager.CreateFileBasedResourceManager("HISTORY_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)
        m_StringPD = System.Resources.ResourceManager.CreateFileBasedResourceManager("PD_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)
        m_StringSPECIAL = System.Resources.ResourceManager.CreateFileBasedResourceManager("special_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)
        m_StringERROR = System.Resources.ResourceManager.CreateFileBasedResourceManager("error_" & m_szLanguageID, m_szRPSPath + "\Resources", Nothing)

        InitApplicationVariables = SUCCESS
        On Error Resume Next

        Exit Function
er_Renamed:
        ' Errors before the Resume Next reach this handler; because Resume Next then continues
        ' after the failing step, execution later passes the SUCCESS assignment, which replaces
        ' this error number.
        InitApplicationVariables = Err.Number

        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "InitApplicationVariables()", , , , , m_iWarningLevel)
                .AddlText = Err.Description
                .LogError()
            End With
        End If
        Resume Next   'Must always continue to receive correct m_szLanguageID variable
    End Function
    'Class Event handlers
    Private Sub Class_Initialize_Renamed()
        On Error GoTo er_Renamed

        ' The return code is ignored; initialization errors appear only through ErrObj.
        InitApplicationVariables()
        Exit Sub
er_Renamed:
        If (Not m_ErrObj Is Nothing) Then
            With m_ErrObj
                .Add(Err.Number, , , , Today, TimeOfDay, , mcMODULE_NAME, _
                                "Class_Initialize()", , , , , m_iWarningLevel)
                .AddlText = ""
                .LogError()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Construction performs all registry, profile-file and resource-manager setup, and may write
    ''' default registry values.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Releases the references to the managers and the error object; called only from Finalize.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        'destroy all objects created by this class
        On Error Resume Next
        m_StringCOMM = Nothing
        m_StringBASE = Nothing
        m_StringHISTORY = Nothing
        m_StringPD = Nothing
        m_StringSPECIAL = Nothing
        m_StringERROR = Nothing
        m_ErrObj = Nothing
    End Sub
    ''' <summary>
    ''' Runs when the garbage collector finalizes the object, so the order relative to other objects
    ''' is not fixed.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class

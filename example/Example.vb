Imports System.IO

''' <summary>
''' What a host program does with the component: it writes the install folder as ResourceManager
''' under the Setup key, creates the component by its ProgId, hands it an error object and prints
''' the language ID, help file, config path and the texts asked for.
''' </summary>
Module Example
    Function Main(ByVal args() As String) As Integer
        If args.Length Mod 2 = 0 Then
            Console.Error.WriteLine("Usage: Example INSTALL_FOLDER [AREA INDEX]...")
            Return 2
        End If
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Ixdalin\RPS\Setup")
            key.SetValue("ResourceManager", Path.GetFullPath(args(0)))
        End Using

        Dim strings = CreateObject("clsMultiString_NET.clsMultiString")
        strings.ErrObj = New ErrorLog()
        Console.WriteLine("LanguageID: " & strings.GetLanguageID())
        Console.WriteLine("Help: " & strings.GetAppHelp())
        Console.WriteLine("Config: " & strings.GetAppConfig())
        For i = 1 To args.Length - 1 Step 2
            Dim text = CallByName(strings, "GetMultiString" & args(i).ToUpperInvariant(), CallType.Method, CShort(args(i + 1)))
            Console.WriteLine(args(i) & " " & args(i + 1) & ": " & text)
        Next
        Return 0
    End Function
End Module

''' <summary>
''' The host's error object. For each error the component calls Add, sets AddlText and calls
''' LogError, which prints one line.
''' </summary>
Public Class ErrorLog
    Private m_Number As Integer
    Private m_Module As String
    Private m_Procedure As String

    Public Property AddlText As String

    Public Sub Add(ByVal Number As Integer, Optional ByVal Arg2 As Object = Nothing, Optional ByVal Arg3 As Object = Nothing,
                   Optional ByVal Arg4 As Object = Nothing, Optional ByVal ErrDate As Object = Nothing, Optional ByVal ErrTime As Object = Nothing,
                   Optional ByVal Arg7 As Object = Nothing, Optional ByVal ModuleName As String = "", Optional ByVal Procedure As String = "",
                   Optional ByVal Arg10 As Object = Nothing, Optional ByVal Arg11 As Object = Nothing, Optional ByVal Arg12 As Object = Nothing,
                   Optional ByVal Arg13 As Object = Nothing, Optional ByVal WarningLevel As Object = Nothing)
        m_Number = Number
        m_Module = ModuleName
        m_Procedure = Procedure
    End Sub

    Public Sub LogError()
        Console.WriteLine("Error " & m_Number & " in " & m_Module & "." & m_Procedure)
    End Sub
End Class

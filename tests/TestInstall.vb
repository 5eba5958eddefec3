Imports System.IO
Imports System.Resources
Imports Microsoft.Win32

''' <summary>
''' Lays out what an install holds for one test: the Setup key with ResourceManager, the install
''' folder with its Resources, and a Windows directory (WINDIR) with RPS.sys when a LangID is given.
''' </summary>
Friend Class TestInstall
    Implements IDisposable

    ''' <summary>
    ''' The key lies under LOCAL_MACHINE_PATH, the subtree that both construction and Dispose delete
    ''' whole.
    ''' </summary>
    Public Const SetupKey As String = LOCAL_MACHINE_PATH & "RPS\Setup"
    ''' <summary>
    ''' A random folder under the temp path keeps each test's files apart, and Dispose deletes it
    ''' with everything inside.
    ''' </summary>
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New(Optional ByVal langId As String = Nothing, Optional ByVal writeSetupKey As Boolean = True)
        ' Deleting first clears settings left by an earlier test, and False lets this pass when
        ' the key is absent.
        Registry.LocalMachine.DeleteSubKeyTree(LOCAL_MACHINE_PATH, False)
        Directory.CreateDirectory(Path.Combine(Folder, "Resources"))
        Directory.CreateDirectory(Path.Combine(Folder, "Windows"))
        ' WINDIR is set for the whole process to the private Windows folder, where RPS.sys is
        ' written.
        Environment.SetEnvironmentVariable("WINDIR", Path.Combine(Folder, "Windows"))
        If langId IsNot Nothing Then
            ' Without a LangID, no RPS.sys exists, and the tests use this for the case with no
            ' language.
            File.WriteAllText(Path.Combine(Folder, "Windows", "RPS.sys"), "[Installation]" & vbLf & "LangID=" & langId & vbLf)
        End If
        ' With writeSetupKey False the Setup key stays absent, because only SetSetting creates it.
        If writeSetupKey Then SetSetting("ResourceManager", Folder)
    End Sub

    Public Sub SetSetting(ByVal name As String, ByVal value As String)
        Using key = Registry.LocalMachine.CreateSubKey(SetupKey)
            key.SetValue(name, value)
        End Using
    End Sub

    Public Function GetSetting(ByVal name As String) As Object
        Using key = Registry.LocalMachine.OpenSubKey(SetupKey)
            ' Gives Nothing when either the key or the value is absent.
            Return If(key Is Nothing, Nothing, key.GetValue(name))
        End Using
    End Function

    ''' <summary>Writes Resources\baseName.resources from key, value pairs.</summary>
    Public Sub WriteResources(ByVal baseName As String, ParamArray ByVal entries() As String)
        Using writer As New ResourceWriter(Path.Combine(Folder, "Resources", baseName & ".resources"))
            ' Entries alternate key and value, so an odd count fails on the last key.
            For i = 0 To entries.Length - 1 Step 2
                writer.AddResource(entries(i), entries(i + 1))
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.LocalMachine.DeleteSubKeyTree(LOCAL_MACHINE_PATH, False)
        Directory.Delete(Folder, True)
    End Sub
End Class

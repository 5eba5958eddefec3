' Reads, writes, enumerates, copies and moves Windows registry data, mostly through direct calls
' to the ANSI advapi32 functions and, in the last two routines, through
' Microsoft.Win32.RegistryKey. Each routine built on the API takes a root key constant plus a
' subpath, opens or creates that key, works on it, and closes the handle at a CloseKey label that
' the error handler also resumes to, so the handle is released on both paths. Getters first set
' their result to the caller's default or to 0 and overwrite it only when the stored value exists
' with the expected registry type. CopyRegistryKey builds on GetValues, and MoveRegistryPath
' recursively combines GetKeys, itself, CopyRegistryKey and DeleteSettingKey.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Module modRegistry
    ' Requirement: Imports Microsoft.Win32.Registry

    '  Windows Registry functions

    ' // Root Keys
    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    ''' <summary>
    ''' Predefined root handles: callers pass one of these as lKey, and the API functions accept it
    ''' in place of a key they opened.
    ''' </summary>
    Public Const HKEY_CURRENT_CONFIG As Integer = &H80000005
    Public Const HKEY_CURRENT_USER As Integer = &H80000001
    Public Const HKEY_DYN_DATA As Integer = &H80000006
    Public Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Public Const HKEY_PERFORMANCE_DATA As Integer = &H80000004
    Public Const HKEY_USERS As Integer = &H80000003

    ' // Value Types
    Private Const REG_BINARY As Short = 3
    ''' <summary>
    ''' Type codes compared against the type RegQueryValueEx reports and passed to RegSetValueEx; a
    ''' getter ignores a stored value whose code differs from the one it expects.
    ''' </summary>
    Private Const REG_DWORD As Short = 4
    Private Const REG_SZ As Short = 1
    Private Const REG_MULTI_SZ As Short = 7

    ' // Function Errors
    Private Const ERROR_NO_MORE_ITEMS As Short = 259

    ' // Buffers
    Private Const BUFFER_SIZE As Integer = 255

    ' // Define Main Application root path in registry
    Public Const LOCAL_MACHINE_PATH As String = "Software\Ixdalin\"
    ''' <summary>
    ''' Both path constants end in a backslash, so a name can be appended directly, as
    ''' WriteToRegistry and ReadFromRegistry do with LOCAL_MACHINE_PATH.
    ''' </summary>
    Public Const CURRENT_USER_PATH As String = "Software\Ixdalin\RPS\"


    ' VB 6.0 Compability functions

    Private Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String) As Integer
    Private Declare Function RegOpenKey Lib "advapi32.dll" Alias "RegOpenKeyA" (ByVal lKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal lKey As Integer) As Integer
    ''' <summary>
    ''' lpData is ByRef Object, and callers hand it an Integer, a String or the first element of an
    ''' array, with cbData giving the byte count.
    ''' </summary>
    Private Declare Function RegSetValueEx Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal lKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpData As Object, ByVal cbData As Integer) As Integer
    ''' <summary>
    ''' The string and buffer getters call this twice: first with lpData 0 and a zero size to learn
    ''' the type and byte length, then with a buffer of that length. GetSettingLong skips the first
    ''' step and asks for 4 bytes directly.
    ''' </summary>
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal lKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Object, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal lKey As Integer, ByVal lpValueName As String) As Integer
    ''' <summary>
    ''' Returns 259, ERROR_NO_MORE_ITEMS, once dwIndex passes the last subkey, and writes the copied
    ''' name length back into lpcbName, which GetKeys uses to trim its padded buffer.
    ''' </summary>
    Private Declare Function RegEnumKeyEx Lib "advapi32.dll" Alias "RegEnumKeyExA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpName As String, ByRef lpcbName As Integer, ByVal lpReserved As Integer, ByVal lpClass As String, ByRef lpcbClass As Integer, ByRef lpftLastWriteTime As Object) As Integer
    ''' <summary>
    ''' Works like RegEnumKeyEx, but it also copies the value's data into lpData and that data's
    ''' byte count into lpcbData.
    ''' </summary>
    Private Declare Function RegEnumValue Lib "advapi32.dll" Alias "RegEnumValueA" (ByVal hKey As Integer, ByVal dwIndex As Integer, ByVal lpValueName As String, ByRef lpcbValueName As Integer, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Object, ByRef lpcbData As Integer) As Integer


    ' ----------------------------------------------------------
    ' GetSettingLong
    ' ----------------------------------------------------------
    Public Function GetSettingLong(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, Optional ByRef Default_Renamed As Integer = Nothing) As Integer
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lData As Integer
        Dim lValueType As Integer

        ' Any runtime error jumps to the handler, which returns 0 rather than the default and then
        ' resumes at the close step.
        On Error GoTo GetSettingLong_Error

        ' Default_Renamed is an Integer, so IsNothing sees a boxed value and the first branch
        ' runs; an omitted default is also 0.
        If Not IsNothing(Default_Renamed) Then GetSettingLong = Default_Renamed Else GetSettingLong = 0

        ' A failed open shows up as a failed query below, and that leaves the default in place.
        lResult = RegOpenKey(lKey, szPath, lhKey)

        ' Asks for exactly 4 bytes, the size of a DWORD; a stored value of any other type keeps
        ' the default.
        lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, lData, 4)

        If lResult = 0 Then
            If lValueType = REG_DWORD Then
                GetSettingLong = lData
            End If
        End If

' Reached both by normal flow and from the error handler; Resume Next lets the close run even when
' no key was opened.
GetSettingLong_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetSettingLong_Exit:
        Exit Function

GetSettingLong_Error:
        GetSettingLong = 0
        Resume GetSettingLong_CloseKey
    End Function

    ' ----------------------------------------------------------
    ' SaveSettingLong
    ' ----------------------------------------------------------
    Public Sub SaveSettingLong(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByVal lData As Integer)
        Dim lResult As Integer
        Dim lhKey As Integer

        On Error GoTo SaveSettingLong_Error


        ' RegCreateKey opens the path when it exists and otherwise creates the missing levels, so
        ' a save does not need the key to exist beforehand.
        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' Writes lData as a 4-byte REG_DWORD, which GetSettingLong reads back; the result code is
        ' stored but not inspected.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_DWORD, lData, 4)

SaveSettingLong_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingLong_Exit:
        Exit Sub

SaveSettingLong_Error:
        ' An error skips whatever step remains and still closes the handle.
        Resume SaveSettingLong_CloseKey

    End Sub

    ' ----------------------------------------------------------
    ' GetSettingString
    ' ----------------------------------------------------------
    Public Function GetSettingString(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, Optional ByRef Default_Renamed As String = "") As String
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lValueType As Integer
        Dim lDataBufferSize As Integer
        Dim sData As String
        Dim iNull As Short

        On Error GoTo GetSettingString_Error

        ' Unlike the Integer default, a String default can be Nothing, and then the result starts
        ' as an empty string.
        If Not IsNothing(Default_Renamed) Then GetSettingString = Default_Renamed Else GetSettingString = ""
        lResult = RegOpenKey(lKey, szPath, lhKey)

        ' First pass: the data pointer and size are 0, so the call only fills lValueType and
        ' lDataBufferSize with the stored type and byte length.
        lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, 0, lDataBufferSize)

        If lResult = 0 Then
            If lValueType = REG_SZ Then
                ' Pads a buffer to the reported length, for example 4 spaces for a 4-byte value,
                ' which the second call fills.
                sData = New String(" "c, lDataBufferSize)
                ' The type was already checked, so lpType is 0 here; lDataBufferSize serves as
                ' both capacity and returned length.
                lResult = RegQueryValueEx(lhKey, szValue, 0, 0, sData, lDataBufferSize)

                ' Cuts at the first Chr(0): "abc" followed by Chr(0) gives iNull 4 and Left(sData,
                ' 3) = "abc"; with no null the whole buffer is returned.
                iNull = InStr(sData, Chr(0))
                If iNull > 0 Then
                    GetSettingString = Left(sData, iNull - 1)
                Else
                    GetSettingString = sData
                End If
            End If
        End If

GetSettingString_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetSettingString_Exit:
        Exit Function

GetSettingString_Error:
        ' On an error the result is an empty string, not the default.
        GetSettingString = ""
        Resume GetSettingString_CloseKey

    End Function

    ' ----------------------------------------------------------
    ' SaveSettingString
    ' ----------------------------------------------------------
    Public Sub SaveSettingString(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByVal szData As String)
        Dim lResult As Integer
        Dim lhKey As Integer

        On Error GoTo SaveSettingString_Error

        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' Passes Len(szData) as the byte count, so "abc" gives 3 and no terminator is added;
        ' GetSettingString returns the whole buffer when it finds no null.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_SZ, szData, Len(szData))

SaveSettingString_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingString_Exit:
        Exit Sub

SaveSettingString_Error:
        Resume SaveSettingString_CloseKey

    End Sub

    ' ----------------------------------------------------------
    ' SaveSettingMultiString
    ' ----------------------------------------------------------
    Public Sub SaveSettingMultiString(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByRef szData() As String)
        Dim lResult As Integer
        Dim lhKey As Integer
        ' iPos is a Short, so an array whose upper bound exceeds 32767 overflows into the error
        ' path before anything is written.
        Dim iPos As Short
        Dim sData As String

        On Error GoTo SaveSettingMultiString_Error

        ' Each element is followed by Chr(0), so {"a","bc"} becomes "a" & Chr(0) & "bc" & Chr(0).
        ' An unallocated array makes LBound raise, which goes to the error path and writes
        ' nothing.
        For iPos = LBound(szData) To UBound(szData)
            sData = sData & szData(iPos) & Chr(0)
        Next iPos
        ' The extra Chr(0) ends the list, giving "a", Chr(0), "bc", Chr(0), Chr(0) with Len 6, the
        ' double-null layout REG_MULTI_SZ uses.
        sData = sData + Chr(0)

        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' The key is created only after the string is built, so an error in the loop never creates
        ' it.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_MULTI_SZ, sData, Len(sData))

SaveSettingMultiString_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingMultiString_Exit:
        Exit Sub

SaveSettingMultiString_Error:
        Resume SaveSettingMultiString_CloseKey
    End Sub

    ' ----------------------------------------------------------
    ' GetSettingBufferB, GetSettingBufferI, GetSettingBufferL wrapper
    ' ----------------------------------------------------------
    Public Function GetSettingBufferB(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, Optional ByRef Default_Renamed As Object = Nothing) As Object
        Dim iData() As Byte
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lValueType As Integer
        Dim lDataBufferSize As Integer

        On Error GoTo GetSettingBufferB_Error

        ' Only a Byte array default is kept; anything else, including an omitted default, starts
        ' the result as 0.
        If Not IsNothing(Default_Renamed) Then
            If VarType(Default_Renamed) = VariantType.Array + VariantType.Byte Then
                GetSettingBufferB = Default_Renamed
            Else
                GetSettingBufferB = 0
            End If
        Else
            GetSettingBufferB = 0
        End If
        lResult = RegOpenKey(lKey, szPath, lhKey)

        lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, 0, lDataBufferSize)
        If lResult = 0 Then
            If lValueType = REG_BINARY Then
                ' One element per byte, so 10 bytes gives indices 0 to 9. A 0-byte value gives an
                ' empty array, iData(0) below then raises, and the error path returns 0.
                ReDim iData((lDataBufferSize - 1))
                lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, iData(0), lDataBufferSize)
                ' Returns a copy of the array, boxed as Object.
                GetSettingBufferB = VB6.CopyArray(iData)
            End If
        End If

GetSettingBufferB_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetSettingBufferB_Exit:
        Exit Function

GetSettingBufferB_Error:
        GetSettingBufferB = 0
        Resume GetSettingBufferB_CloseKey
    End Function

    ' ----------------------------------------------------------
    ' SaveSettingBuffer
    ' ----------------------------------------------------------
    Public Sub SaveSettingBufferB(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByRef baData() As Byte)
        Dim lResult As Integer
        Dim lhKey As Integer

        On Error GoTo SaveSettingBufferB_Error

        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' The byte count is UBound + 1 because the array starts at 0, so UBound 9 gives 10 bytes.
        ' An empty array has UBound -1, and baData(0) then raises, so nothing is written.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_BINARY, baData(0), UBound(baData) + 1)

SaveSettingBufferB_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingBufferB_Exit:
        Exit Sub

SaveSettingBufferB_Error:
        Resume SaveSettingBufferB_CloseKey
    End Sub


    ''' <summary>
    ''' Reads a REG_BINARY value as Short elements of two bytes each, using the same flow as
    ''' GetSettingBufferB.
    ''' </summary>
    Public Function GetSettingBufferI(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, Optional ByRef Default_Renamed As Object = Nothing) As Object
        Dim iData() As Short
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lValueType As Integer
        Dim lDataBufferSize As Integer

        On Error GoTo GetSettingBufferI_Error

        If Not IsNothing(Default_Renamed) Then
            ' The default is kept only when it is a Short array; any other value gives 0.
            If VarType(Default_Renamed) = VariantType.Array + VariantType.Short Then
                GetSettingBufferI = Default_Renamed
            Else
                GetSettingBufferI = 0
            End If
        Else
            GetSettingBufferI = 0
        End If
        lResult = RegOpenKey(lKey, szPath, lhKey)

        lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, 0, lDataBufferSize)
        If lResult = 0 Then
            If lValueType = REG_BINARY Then
                ' Integer division by 2: 10 bytes gives 5 elements, indices 0 to 4, and an odd
                ' length such as 7 gives 3. A value under 2 bytes gives an empty array whose
                ' iData(0) raises into the error path.
                ReDim iData((lDataBufferSize \ 2 - 1))
                lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, iData(0), lDataBufferSize)
                GetSettingBufferI = VB6.CopyArray(iData)
            End If
        End If

GetSettingBufferI_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetSettingBufferI_Exit:
        Exit Function

GetSettingBufferI_Error:
        GetSettingBufferI = 0
        Resume GetSettingBufferI_CloseKey
    End Function

    ' ----------------------------------------------------------
    ' SaveSettingBufferI
    ' ----------------------------------------------------------
    Public Sub SaveSettingBufferI(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByRef iaData() As Short)
        Dim lResult As Integer
        Dim lhKey As Integer

        On Error GoTo SaveSettingBufferI_Error

        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' Element count times 2: 3 Shorts with UBound 2 give (2 + 1) * 2 = 6 bytes, the size
        ' GetSettingBufferI divides back by 2.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_BINARY, iaData(0), (UBound(iaData) + 1) * 2)

SaveSettingBufferI_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingBufferI_Exit:
        Exit Sub

SaveSettingBufferI_Error:
        Resume SaveSettingBufferI_CloseKey
    End Sub


    ''' <summary>
    ''' Reads a REG_BINARY value as Integer elements of four bytes each, in the same way as
    ''' GetSettingBufferI.
    ''' </summary>
    Public Function GetSettingBufferL(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, Optional ByRef Default_Renamed As Object = Nothing) As Object
        Dim laData() As Integer
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lValueType As Integer
        Dim lDataBufferSize As Integer

        On Error GoTo GetSettingBufferL_Error

        If Not IsNothing(Default_Renamed) Then
            ' The default is kept only when it is an Integer array; any other value gives 0.
            If VarType(Default_Renamed) = VariantType.Array + VariantType.Integer Then
                GetSettingBufferL = Default_Renamed
            Else
                GetSettingBufferL = 0
            End If
        Else
            GetSettingBufferL = 0
        End If
        lResult = RegOpenKey(lKey, szPath, lhKey)

        lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, 0, lDataBufferSize)
        If lResult = 0 Then
            If lValueType = REG_BINARY Then
                ' 16 bytes gives 16 \ 4 - 1 = 3, so four elements; a length under 4 bytes gives an
                ' empty array and ends in the error path with 0.
                ReDim laData((lDataBufferSize \ 4 - 1))
                lResult = RegQueryValueEx(lhKey, szValue, 0, lValueType, laData(0), lDataBufferSize)
                GetSettingBufferL = VB6.CopyArray(laData)
            End If
        End If

GetSettingBufferL_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetSettingBufferL_Exit:
        Exit Function

GetSettingBufferL_Error:
        GetSettingBufferL = 0
        Resume GetSettingBufferL_CloseKey
    End Function

    ' ----------------------------------------------------------
    ' SaveSettingBufferL
    ' ----------------------------------------------------------
    Public Sub SaveSettingBufferL(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String, ByRef laData() As Integer)
        Dim lResult As Integer
        Dim lhKey As Integer

        On Error GoTo SaveSettingBufferL_Error

        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' 3 Integers give (2 + 1) * 4 = 12 bytes, matching the \ 4 in GetSettingBufferL.
        lResult = RegSetValueEx(lhKey, szValue, 0, REG_BINARY, laData(0), (UBound(laData) + 1) * 4)

SaveSettingBufferL_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

SaveSettingBufferL_Exit:
        Exit Sub

SaveSettingBufferL_Error:
        Resume SaveSettingBufferL_CloseKey
    End Sub

    ' ----------------------------------------------------------
    ' DeleteSettingKey
    ' ----------------------------------------------------------
    Public Sub DeleteSettingKey(ByVal lKey As Integer, ByVal szPath As String)
        Dim lhKey As Integer
        Dim lResult As Integer

        ' Opens the path with RegCreateKey, which also creates it when missing. It then deletes
        ' the key behind that handle by passing an empty subkey name; MoveRegistryPath removes the
        ' key's children before it calls this.
        On Error GoTo DeleteSettingKey_Error

        ' // MSDN: Can not delete SubKeys in WinNT/2000
        lResult = RegCreateKey(lKey, szPath, lhKey)

        ' // NT4 will get here and delete any subkeys
        lResult = RegDeleteKey(lhKey, "")

DeleteSettingKey_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

DeleteSettingKey_Exit:
        Exit Sub

DeleteSettingKey_Error:
        Resume DeleteSettingKey_CloseKey

    End Sub


    ' ----------------------------------------------------------
    ' DeleteSettingValue
    ' ----------------------------------------------------------
    Public Sub DeleteSettingValue(ByVal lKey As Integer, ByVal szPath As String, ByVal szValue As String)
        Dim lhKey As Integer
        Dim lResult As Integer

        ' Opens or creates the key as DeleteSettingKey does, so a missing path exists afterwards,
        ' and then removes only the named value.
        On Error GoTo DeleteSettingValue_Error

        ' // MSDN: Can not delete SubKeys in Win2000
        lResult = RegCreateKey(lKey, szPath, lhKey)
        lResult = RegDeleteValue(lhKey, szValue)

DeleteSettingValue_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

DeleteSettingValue_Exit:
        Exit Sub

DeleteSettingValue_Error:
        Resume DeleteSettingValue_CloseKey

    End Sub


    ' ----------------------------------------------------------
    ' GetKeys
    '
    ' This will enumerate the registry keys for a given registry
    ' path.  It enumerates Subkeys at this level only.  If you
    ' want subpaths, you will need to pass those too.
    '
    ' Errors:
    '  0 - No Error
    '  1 - Could not open Key
    ' -1 > Generated Error
    '
    ' ----------------------------------------------------------
    Public Function GetKeys(ByVal lKey As Integer, ByVal szPath As String, ByRef colKeys As Collection) As Integer
        Dim lhKey As Integer
        Dim lResult As Integer
        Dim lIndex As Integer
        Dim szKeyname As String
        Dim lKeynameLen As Integer
        Dim lClassLen As Integer

        On Error GoTo GetKeys_Error

        GetKeys = 0
        ' The caller's collection is replaced on every call, so after a failure it comes back
        ' empty rather than holding older entries.
        colKeys = New Collection
        lResult = RegOpenKey(lKey, szPath, lhKey)

        If lResult = 0 Then
            ' The buffer and its length are reset before each call, because the API overwrites
            ' lKeynameLen with the length of the name it copied.
            szKeyname = Space(BUFFER_SIZE)
            lKeynameLen = BUFFER_SIZE

            ' lIndex starts at 0 and rises by one per subkey. With subkeys A and B, indices 0 and
            ' 1 add "A" and "B", and index 2 returns 259, which ends the loop.
            Do While RegEnumKeyEx(lhKey, lIndex, szKeyname, lKeynameLen, 0, vbNullString, 0, 0) <> ERROR_NO_MORE_ITEMS
                ' Left with the returned length drops the space padding.
                colKeys.Add(Left(szKeyname, lKeynameLen))
                lIndex = lIndex + 1
                szKeyname = Space(BUFFER_SIZE)
                lKeynameLen = BUFFER_SIZE
            Loop
            GetKeys = 0
        Else
            ' The open failed, so the result is 1 and the collection stays empty.
            GetKeys = 1
        End If

GetKeys_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetKeys_Exit:
        Exit Function

GetKeys_Error:
        ' A runtime error returns its error number; callers such as MoveRegistryPath treat it as
        ' failure because it is nonzero.
        GetKeys = Err.Number
        Resume GetKeys_CloseKey

    End Function

    ' ----------------------------------------------------------
    ' GetValues
    '
    ' This will enumerate the registry values for a given registry
    ' path. ie regedit displays under 'name'/""
    '
    ' Errors:
    '  0 - No Error
    '  1 - Could not open Key
    ' -1 > Generated Error
    '
    ' ----------------------------------------------------------
    Public Function GetValues(ByVal lKey As Integer, ByVal szPath As String, ByRef colValues As Collection, ByRef colValuesData As Collection) As Integer
        Dim lhKey As Integer
        Dim lResult As Integer

        Dim lIndex As Integer
        Dim szValue As String
        Dim szValuesData As String
        Dim lValueLen As Integer
        Dim lValuesDataLen As Integer

        On Error GoTo GetValues_Error

        GetValues = 0
        ' Both collections are replaced and filled in step, so item i of colValues names the value
        ' whose data is item i of colValuesData.
        colValues = New Collection
        colValuesData = New Collection
        lResult = RegOpenKey(lKey, szPath, lhKey)

        If lResult = 0 Then
            szValue = Space(BUFFER_SIZE)
            szValuesData = Space(BUFFER_SIZE)
            lValueLen = BUFFER_SIZE
            lValuesDataLen = BUFFER_SIZE

            ' lpType is given 0, so value types are not returned to the caller.
            Do While RegEnumValue(lhKey, lIndex, szValue, lValueLen, 0, 0, szValuesData, lValuesDataLen) <> ERROR_NO_MORE_ITEMS
                colValues.Add(Left(szValue, lValueLen))
                ' Drops the last character of the data, the terminator of a string value: a
                ' reported length of 4 for "abc" plus Chr(0) yields "abc", and a length of 0
                ' yields an empty string.
                If lValuesDataLen > 0 Then colValuesData.Add(Left(szValuesData, lValuesDataLen - 1)) Else colValuesData.Add("")
                lIndex = lIndex + 1
                ' All buffers and lengths are reset, because each call overwrites the two length
                ' variables.
                szValue = Space(BUFFER_SIZE)
                szValuesData = Space(BUFFER_SIZE)
                lValueLen = BUFFER_SIZE
                lValuesDataLen = BUFFER_SIZE
            Loop
            GetValues = 0
        Else
            GetValues = 1
        End If

GetValues_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

GetValues_Exit:
        Exit Function

GetValues_Error:
        GetValues = Err.Number
        Resume GetValues_CloseKey

    End Function

    ' ----------------------------------------------------------
    ' CopyRegistryKey
    ' ----------------------------------------------------------
    Public Function CopyRegistryKey(ByVal lSrcKey As Integer, ByVal szSrcPath As String, ByVal lDstKey As Integer, ByVal szDstPath As String) As Integer
        Dim lResult As Integer
        Dim lhKey As Integer
        Dim colValues As Collection
        Dim colValuesData As Collection
        Dim lIndex As Integer
        Dim szValue As String
        Dim szValueData As String

        On Error GoTo CopyRegistryKey_Error

        ' GetValues returns 0 only when the source key opened; its text data is what gets written
        ' below.
        lResult = GetValues(lSrcKey, szSrcPath, colValues, colValuesData)
        If lResult = 0 Then
            ' The destination is created even when the source has no values, so an empty source
            ' still produces an empty destination key.
            lResult = RegCreateKey(lDstKey, szDstPath, lhKey)

            ' Collection indices start at 1, so the loop runs from 1 to Count.
            For lIndex = 1 To colValues.Count()
                szValue = colValues.Item(lIndex)
                szValueData = colValuesData.Item(lIndex)
                ' Every value is written as REG_SZ with Len(szValueData) as the byte count,
                ' whatever type it had at the source.
                lResult = RegSetValueEx(lhKey, szValue, 0, REG_SZ, szValueData, Len(szValueData))
                If lResult <> 0 Then Exit For
            Next lIndex
        End If
        ' Nonzero when the source could not be read, or the destination key could not be created
        ' or a value not written; lhKey stays 0 for the close below when nothing was created.
        CopyRegistryKey = lResult

CopyRegistryKey_CloseKey:
        On Error Resume Next
        lResult = RegCloseKey(lhKey)

CopyRegistryKey_Exit:
        ' Releases both collections on every exit, because the error handler resumes through the
        ' close label and falls through to here.
        colValues = Nothing
        colValuesData = Nothing
        Exit Function

CopyRegistryKey_Error:
        CopyRegistryKey = Err.Number
        Resume CopyRegistryKey_CloseKey

    End Function

    ' ----------------------------------------------------------
    ' MoveRegistryPath
    '
    ' Recursively Moves a registry path to a SUBkey in a given root key
    ' Ideal for a Saving Application Setting from say
    '  HKLM\Software\OldApp to HKLM\Software\MyApp
    ' Ideal back up the existing structures to somewhere else
    '
    ' ----------------------------------------------------------
    Public Function MoveRegistryPath(ByVal lFromKey As Integer, ByVal szFromPath As String, ByVal lToKey As Integer, ByVal szToPath As String) As Integer
        Dim lResult As Integer
        Dim colKeys As Collection
        Dim oKey As Object

        On Error GoTo MoveRegistryPath_Error

        ' GetKeys lists only immediate children, and the recursion reaches deeper levels. Moving A
        ' with child B first calls MoveRegistryPath for A\B to To\B, which copies and deletes B;
        ' then A's values are copied to To and A is deleted.
        lResult = GetKeys(lFromKey, szFromPath, colKeys)
        If lResult = 0 Then
            For Each oKey In colKeys
                ' Subkeys are moved first, depth first, so each key has already lost its children
                ' by the time its own values are copied and DeleteSettingKey removes it. A subkey
                ' that fails to move ends the move and keeps its parent.
                lResult = MoveRegistryPath(lFromKey, szFromPath & "\" & oKey, lToKey, szToPath & "\" & oKey)
                If lResult <> 0 Then Exit For
            Next
            If lResult = 0 Then lResult = CopyRegistryKey(lFromKey, szFromPath, lToKey, szToPath)
            ' The source key is deleted only when its subkeys and values were copied.
            If lResult = 0 Then DeleteSettingKey(lFromKey, szFromPath)
        End If
        ' Returns 0 on full success; otherwise it returns the first nonzero code from GetKeys, a
        ' nested move or CopyRegistryKey, or a runtime error number.
        MoveRegistryPath = lResult

MoveRegistryPath_CloseKey:
        On Error Resume Next
        colKeys = Nothing

MoveRegistryPath_Exit:
        Exit Function

MoveRegistryPath_Error:
        MoveRegistryPath = Err.Number
        Resume MoveRegistryPath_CloseKey

    End Function

    ' ----------------------------------------------------------
    ' .NET GetSetting Wrapper: WriteToRegistry + ReadFromRegistry
    '
    ' Replacement for:
    ' SaveSetting(AppName, Section, Key, Setting)
    ' GetSetting(AppName, Section, Key[, Default])
    '
    ' ----------------------------------------------------------
    Public Sub WriteToRegistry(ByVal AppName As String, ByVal Section As String, ByVal Key As String, ByVal Setting As String)
        Dim MyKey As RegistryKey

        On Error GoTo WriteToRegistry_Error
        ' Like SaveSetting, this creates the key when it is missing.
        MyKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(LOCAL_MACHINE_PATH & AppName & "\" & Section)

        ' SetValue with a String stores it as REG_SZ under the value name Key.
        MyKey.SetValue(Key, Setting)

WriteToRegistry_Exit:
        On Error Resume Next
        ' If CreateSubKey failed, MyKey is Nothing and Close raises an error, which Resume Next
        ' ignores.
        MyKey.Close()
        Exit Sub

WriteToRegistry_Error:
        ' Any failure skips the write, closes under Resume Next and returns, and the caller
        ' receives no result.
        Resume WriteToRegistry_Exit

    End Sub


    Public Function ReadFromRegistry(ByVal AppName As String, ByVal Section As String, ByVal Key As String, Optional ByRef Default_Renamed As String = "") As String
        Dim MyKey As RegistryKey

        ' .GetValue("") handle nulls, NON existing keys and values without a new Default exception handling

        On Error GoTo ReadFromRegistry_Error
        ' A missing key gives Nothing, and the error path then returns Default_Renamed. A missing
        ' value in an existing key returns the default as well.
        MyKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(LOCAL_MACHINE_PATH & AppName & "\" & Section)

        ' OpenSubKey opens the key read-only. CStr turns data of other types into text, so a DWORD
        ' 5 becomes "5".
        ReadFromRegistry = CStr(MyKey.GetValue(Key, Default_Renamed))

ReadFromRegistry_Exit:
        On Error Resume Next
        ' On the error path MyKey may be Nothing; Resume Next lets the routine exit anyway.
        MyKey.Close()
        Exit Function

ReadFromRegistry_Error:
        ' Any error in the open, the read or the conversion returns Default_Renamed.
        ReadFromRegistry = Default_Renamed
        Resume ReadFromRegistry_Exit

    End Function


    ' VB 6.0 docu: Multi string Templates Sample App; Not any more;
    ' http://support.microsoft.com/default.aspx?scid=kb;EN-US;q163248
End Module

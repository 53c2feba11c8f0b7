' Wraps the Windows CE registry API in coredll.dll in shared helpers that read and write string
' and DWORD values under a root key and a subkey path. Reads go through GetValue, which opens the
' key, asks for the value's size and then fetches its bytes; GetString and GetInt decode those
' bytes. Writes go through SetValue, which creates or opens the key before storing a byte array,
' and SetInt and SetString feed it. Every helper that obtains a handle closes it in a Finally
' block. Most helpers swallow exceptions and return an empty string, the default or zero instead.
Imports System.Text

Public Class Registry

    ''' <summary>
    ''' The predefined root handles are passed unchanged as hKey to the API calls; their high bit
    ''' makes them negative Integers.
    ''' </summary>
    Enum RootKey
        ClassesRoot = &H80000000
        CurrentUser = &H80000001
        LocalMachine = &H80000002
        Users = &H80000003
    End Enum
    ''' <summary>
    ''' Registry type codes for RegSetValueEx: 1 for strings and 4 for 32-bit DWORDs.
    ''' </summary>
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    'Tells me how to create/or open key
    Public Declare Function RegCreateKeyEx Lib "coredll.dll" Alias "RegCreateKeyEx" ( _
                              ByVal hKey As Integer, _
                              ByVal lpSubKey As String, _
                              ByVal Reserved As Integer, _
                              ByVal Classe As String, _
                              ByVal dwOptions As Integer, _
                              ByVal samDesired As Integer, _
                              ByVal lpSecurityAttributes As Integer, _
                              ByRef phkResult As Integer, _
                              ByVal lpdwDisposition As Integer) As Integer

    'Tells me how to open a registry key
    Public Declare Function RegOpenKeyEx Lib "coredll.dll" Alias "RegOpenKeyEx" ( _
                              ByVal hKey As Integer, _
                              ByVal lpSubKey As String, _
                              ByVal ulOptions As Integer, _
                              ByVal samDesired As Integer, _
                              ByRef phkResult As Integer) As Integer

    'Tells me how to close a registry key
    Public Declare Function RegCloseKey Lib "coredll.dll" Alias "RegCloseKey" ( _
                            ByVal hKey As Integer) As Integer

    'Tells me how to query the value and data information about a specified registry value
    Public Declare Function RegQueryValueEx Lib "coredll.dll" Alias "RegQueryValueEx" ( _
                              ByVal hKey As Integer, _
                              ByVal lppKEYname As String, _
                              ByVal lpReserved As Integer, _
                              ByRef lpType As Integer, _
                              ByVal lpData As Byte(), _
                              ByRef lpcbData As Integer) As Integer

    'Tells me how to set the data for a specified value in the registry.
    Public Declare Function RegSetValueEx Lib "coredll.dll" Alias "RegSetValueExW" ( _
                              ByVal hKey As Integer, _
                              ByVal lpValueName As String, _
                              ByVal lpReserved As Integer, _
                              ByVal lpType As Integer, _
                              ByVal lpData As Byte(), _
                              ByVal lpcbData As Integer) As Integer
    'Tells me how to remove a value from a registry key.
    Public Declare Function RegDeleteValue Lib "coredll.dll" Alias "RegDeleteValue" ( _
                              ByVal hKey As Integer, _
                              ByVal keyName As String) As Integer

    Public Sub New()
        ' Forces DisableDeviceBitmap under the GDI driver subkey to 1. GetInt is given 1 as its
        ' default, so a missing value reads as 1 and nothing is written. An existing value other
        ' than 1 triggers the write, and so does a read that throws, because that read returns 0.
        If Registry.GetInt(Registry.RootKey.LocalMachine, "System\GDI\Drivers\ATI", "DisableDeviceBitmap", 1) <> 1 Then
            Registry.SetInt(Registry.RootKey.LocalMachine, "System\GDI\Drivers\ATI", "DisableDeviceBitmap", 1)
        End If
    End Sub
    'Read string from registry
    Public Shared Function GetString(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String) As String
        '********************************************************************************************************************
        Dim ret As Byte()
        Dim sVALUE As String = ""

        Try
            ' GetValue returns Nothing when the key cannot be opened or the value has zero length,
            ' which leaves sVALUE empty.
            ret = GetValue(pKEYroot, pKEYfolder, pKEYname)
            If ret IsNot Nothing Then
                ' The bytes are decoded as UTF-16, two bytes per character.
                sVALUE = System.Text.Encoding.Unicode.GetString(ret, 0, ret.Length)
            End If
        Catch
        End Try

        ' Strips one trailing null character if there is one. A value stored as "ab" plus a
        ' terminator is 6 bytes, decodes to "ab" and a null, and returns "ab". A lone null returns
        ' "".
        If sVALUE.Length = 1 AndAlso Asc(sVALUE(0)) = 0 Then
            Return ""
        ElseIf sVALUE.Length >= 1 AndAlso Asc(sVALUE(sVALUE.Length - 1)) = 0 Then
            Return sVALUE.Substring(0, sVALUE.Length - 1)
        Else
            Return sVALUE
        End If

    End Function
    'Read string from registry
    Public Shared Function GetString(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pDEFAULT As String) As String
        '********************************************************************************************************************
        Dim ret As Byte()
        ' Starting from pDEFAULT means that a missing key, a zero-length value or a thrown
        ' exception all return the default.
        Dim sVALUE As String = pDEFAULT

        Try
            ret = GetValue(pKEYroot, pKEYfolder, pKEYname)
            If ret IsNot Nothing Then
                sVALUE = System.Text.Encoding.Unicode.GetString(ret, 0, ret.Length)
            End If
        Catch
        End Try

        ' Uses the same trailing-null stripping as the other overload. An empty result, including
        ' an empty default, falls through to the final Return unchanged.
        Select Case sVALUE.Length
            Case 0
            Case 1
                If Asc(sVALUE(0)) = 0 Then
                    Return ""
                End If
            Case Else
                If Asc(sVALUE(sVALUE.Length - 1)) = 0 Then
                    Return sVALUE.Substring(0, sVALUE.Length - 1)
                End If
        End Select

        Return sVALUE

    End Function
    'Read integer from registry
    Public Shared Function GetInt(ByVal rootKey As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, Optional ByVal pDEFAULT As Integer = Nothing) As Integer
        '********************************************************************************************************************
        Dim ret As Byte()

        ' If anything in the Try throws, the Catch falls out with no Return, so the function
        ' yields 0, the Integer default.
        Try
            ret = GetValue(rootKey, pKEYfolder, pKEYname)
            If ret Is Nothing Then
                Return pDEFAULT
            End If
            ' Reads four bytes in the machine's byte order, the same order SetInt wrote them in
            ' with BitConverter.GetBytes. Nothing here is start index 0. A value shorter than four
            ' bytes throws and lands in the Catch.
            Return BitConverter.ToInt32(ret, Nothing)
        Catch
        End Try
    End Function
    'Read value from registry
    Public Shared Function GetValue(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String) As Byte()
        '********************************************************************************************************************
        Dim ret As Integer
        Dim hKey As Integer = Nothing
        Dim ValueLength As Integer
        Dim valueType As Integer
        Dim tKEY() As Byte = Nothing

        Try
            ' Nothing passes 0 for the options and access mask. Any nonzero status means the key
            ' could not be opened, and the early Return still runs the Finally.
            ret = RegOpenKeyEx(pKEYroot, pKEYfolder, Nothing, Nothing, hKey)
            If ret <> Nothing Then
                Return Nothing
            End If
            ValueLength = 0
            ' The first query passes no buffer, so the API only reports the value's size in bytes
            ' into ValueLength.
            ret = RegQueryValueEx(hKey, pKEYname, Nothing, valueType, Nothing, ValueLength)
            ' A zero size skips the read, and the method returns Nothing. Otherwise the buffer is
            ' sized to exactly ValueLength bytes (for example 4 for a DWORD), and the second query
            ' fills it.
            If ValueLength Then
                ReDim tKEY(ValueLength - 1)
                ret = RegQueryValueEx(hKey, pKEYname, Nothing, valueType, tKEY, ValueLength)
            End If

        Finally
            ' hKey stays 0 when the open fails, so only a handle that was actually obtained gets
            ' closed.
            If hKey <> 0 Then
                RegCloseKey(hKey)
            End If
        End Try

        Return tKEY

    End Function
    'Write value to registry
    Public Shared Sub SetValue(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pKEYtype As Integer, ByVal pKEYvalue() As Byte)
        Dim ret As Integer = Nothing
        Dim hKey As Integer = Nothing
        Dim Disposition As Integer = Nothing

        Try
            'open registry key 
            ret = RegCreateKeyEx(pKEYroot, pKEYfolder, Nothing, "", Nothing, Nothing, Nothing, hKey, Disposition)
            ' RegCreateKeyEx creates the subkey path if it does not exist. A nonzero status
            ' abandons the write without raising anything.
            If ret <> Nothing Then
                Return
            End If
            'get length of value
            Dim ValueLength As Integer = pKEYvalue.Length
            'set new value to registry value
            ret = RegSetValueEx(hKey, pKEYname, Nothing, pKEYtype, pKEYvalue, ValueLength)

        Finally
            ' Runs on both the normal path and the early Return.
            If hKey <> Nothing Then
                RegCloseKey(hKey)
            End If
        End Try
    End Sub
    'Write value to registry
    Public Shared Sub SetInt(ByVal rootKey As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pVALUE As Integer)
        Try
            ' GetBytes on an Integer always yields exactly four bytes, which is the size REG_DWORD
            ' expects.
            Dim tbyte As Byte() = BitConverter.GetBytes(pVALUE)
            SetValue(rootKey, pKEYfolder, pKEYname, REG_DWORD, tbyte)
        Catch
        End Try
    End Sub

    'Write value to registry
    Public Shared Sub SetString(ByVal rootKey As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pVALUE As String)
        Try
            ' Produces UTF-16 bytes with no terminating null, so "ab" gives 4 bytes; GetString
            ' reads the value back whether or not a terminator is present. A Nothing string makes
            ' GetBytes throw, and the exception is swallowed.
            Dim tbyte As Byte() = Encoding.Unicode.GetBytes(pVALUE)
            SetValue(rootKey, pKEYfolder, pKEYname, REG_SZ, tbyte)
        Catch
        End Try
    End Sub
    'Delete value from registry
    Public Shared Sub DelValue(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String)
        Dim ret As Integer = Nothing
        Dim hKey As Integer = Nothing

        Try
            ' Opens rather than creates the key, so deleting from a missing key does nothing.
            ret = RegOpenKeyEx(pKEYroot, pKEYfolder, Nothing, Nothing, hKey)
            If ret <> Nothing Then
                Return
            End If
            ret = RegDeleteValue(hKey, pKEYname)

        Finally
            If hKey <> Nothing Then
                RegCloseKey(hKey)
            End If
        End Try
    End Sub

End Class

' Wraps the device's native registry calls in shared helpers that read and write raw byte, integer
' and string values, and loads language texts from data files so forms can fetch their labels.
' Registry.GetValue and SetValue open or create a key, move raw bytes and close the handle in a
' Finally block, while GetInt, SetInt, GetString and SetString only convert between those bytes
' and .NET types. translateClass parses a language index file when it is constructed, reads the
' saved language number through Registry.GetInt, and loads that language's message file into
' forms. Translate can only be used after that load, because it splits one entry of forms into
' labels.
Imports System.Runtime.InteropServices

Public Class Registry
    Public Enum RootKey
        ClassesRoot = &H80000000
        CurrentUser = &H80000001
        LocalMachine = &H80000002
        Users = &H80000003
    End Enum

    ''' <summary>
    ''' Value type codes passed to RegSetValueEx: SetString writes REG_SZ and SetInt writes
    ''' REG_DWORD.
    ''' </summary>
    Public Const REG_SZ As Integer = 1
    Public Const REG_DWORD As Integer = 4

    Public Declare Function RegCreateKeyEx Lib "coredll.dll" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal Classe As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Integer, ByRef phkResult As Integer, ByVal lpdwDisposition As Integer) As Integer
    Public Declare Function RegOpenKeyEx Lib "coredll.dll" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

    Public Declare Function RegCloseKey Lib "coredll.dll" (ByVal hKey As Integer) As Integer

    Public Declare Function RegQueryValueEx Lib "coredll.dll" (ByVal hKey As Integer, ByVal lppKEYname As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData() As Byte, ByRef lpcbData As Integer) As Integer

    Public Declare Function RegSetValueEx Lib "coredll.dll" Alias "RegSetValueExW" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByVal lpType As Integer, ByVal lpData() As Byte, ByVal lpcbData As Integer) As Integer

    Public Declare Function RegDeleteValue Lib "coredll.dll" (ByVal hKey As Integer, ByVal keyName As String) As Integer

    Sub New()
        ' GetInt is given 1 as its default, so a missing value reads as 1 and nothing is written;
        ' only a stored value that differs from 1 is overwritten with 1.
        Dim ivalue As Integer = Me.GetInt(Registry.RootKey.LocalMachine, "System\GDI\Drivers\ATI", "DisableDeviceBitmap", 1)
        If ivalue <> 1 Then
            Me.SetInt(Registry.RootKey.LocalMachine, "System\GDI\Drivers\ATI", "DisableDeviceBitmap", 1)
        End If
    End Sub

    Shared Function GetValue(ByVal pKEYroot As RootKey, _
                                            ByVal pKEYfolder As String, ByVal pKEYname As String) As Byte()
        Dim KeyHnd As Integer
        Dim KeyRetTyp As Integer
        Dim Ret As Integer
        Dim Datasize As Integer
        Dim Databuff() As Byte = Nothing

        KeyHnd = 0
        Try
            Ret = RegOpenKeyEx(pKEYroot, pKEYfolder, 0, 0, KeyHnd)

            If Ret = 0 Then
                ' The first query passes no buffer and a size of 0 so that only the needed byte
                ' count comes back in Datasize. The second query then fills a buffer of exactly
                ' that size. If the key or value is missing, Databuff stays Nothing.
                Datasize = 0

                Ret = RegQueryValueEx(KeyHnd, pKEYname, 0, KeyRetTyp, Databuff, Datasize)

                If Datasize <> 0 Then
                    ReDim Databuff(Datasize - 1)
                    Ret = RegQueryValueEx(KeyHnd, pKEYname, 0, KeyRetTyp, Databuff, Datasize)
                End If
            End If
        Finally
            ' KeyHnd starts at 0, so the handle is closed only when an open actually succeeded.
            If KeyHnd <> 0 Then
                RegCloseKey(KeyHnd)
            End If
        End Try
        Return Databuff
    End Function

    Shared Sub SetValue(ByVal pKEYroot As RootKey, _
                                                  ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pKEYtype As Integer, ByVal pKEYvalue() As Byte)
        Dim ret As Integer = 0
        Dim KeyHnd As Integer = 0

        Dim Datasize As Integer

        Dim disposition As Integer = 0

        Try
            ' RegCreateKeyEx opens the key or creates it if it is absent, so writing into a new
            ' folder works.
            ret = RegCreateKeyEx(pKEYroot, pKEYfolder, 0, "", 0, 0, 0, KeyHnd, disposition)
            If ret = 0 Then
                ' The whole array is written. A Nothing array throws here, and the empty Catch
                ' blocks in SetInt and SetString absorb that exception.
                Datasize = pKEYvalue.Length
                ret = RegSetValueEx(KeyHnd, pKEYname, 0, pKEYtype, pKEYvalue, Datasize)
            End If
        Finally
            If KeyHnd <> 0 Then
                RegCloseKey(KeyHnd)
            End If
        End Try
    End Sub

#Region "Integer"
    Public Shared Function GetInt(ByVal rootKey As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, Optional ByVal pDEFAULT As Integer = 0) As Integer
        Dim myInt As Integer = 0
        Try
            Dim value As Byte() = GetValue(rootKey, pKEYfolder, pKEYname)
            ' Nothing means the value could not be read, so the default is returned. An exception,
            ' such as ToInt32 on fewer than four bytes, leaves myInt at 0 rather than the default.
            If value Is Nothing Then
                myInt = pDEFAULT
            Else
                ' Bytes are read in machine order, so on a little-endian device the bytes 05 00 00
                ' 00 give 5.
                myInt = BitConverter.ToInt32(value, 0)
            End If
        Catch
        End Try
        Return myInt
    End Function

    Public Shared Sub SetInt(ByVal rootKey As RootKey, _
                                ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pVALUE As Integer)
        Try
            ' GetBytes yields four bytes, which matches the size GetInt reads back.
            Dim value As Byte() = BitConverter.GetBytes(pVALUE)
            SetValue(rootKey, pKEYfolder, pKEYname, REG_DWORD, value)
        Catch
        End Try
    End Sub
#End Region

#Region "String"

    Public Shared Sub SetString(ByVal rootKey As RootKey, _
                            ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pVALUE As String)
        Try
            ' Unicode encoding gives two bytes per character and appends no terminating zero.
            Dim value As Byte() = System.Text.Encoding.Unicode.GetBytes(pVALUE)
            SetValue(rootKey, pKEYfolder, pKEYname, REG_SZ, value)
        Catch
        End Try
    End Sub

    Public Shared Function GetString(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String) As String
        Dim value As Byte()
        Dim myString As String = ""

        Try
            value = GetValue(pKEYroot, pKEYfolder, pKEYname)
            If Not value Is Nothing Then
                ' A stored string read with its terminator decodes with a trailing Chr(0); for
                ' example, 6 bytes give three characters, "ab" followed by Chr(0).
                myString = System.Text.Encoding.Unicode.GetString(value, 0, value.Length)
            End If
        Catch
        End Try

        ' remove null character in the end of string
        If myString.Length = 1 AndAlso Asc(myString.Chars(0)) = 0 Then
            myString = ""
        End If

        ' Only one trailing zero character is removed, so "ab" followed by Chr(0) becomes "ab".
        If myString.Length >= 1 AndAlso Asc(myString.Chars(myString.Length - 1)) = 0 Then
            myString = myString.Substring(0, myString.Length - 1)
        End If

        Return myString
    End Function

    Public Shared Function GetString(ByVal pKEYroot As RootKey, ByVal pKEYfolder As String, ByVal pKEYname As String, ByVal pDEFAULT As String) As String
        Dim value As Byte()
        ' Unlike the other overload, pDEFAULT is returned when the value is missing or unreadable,
        ' and it still goes through the same trailing-zero trimming.
        Dim myString As String = pDEFAULT

        Try
            value = GetValue(pKEYroot, pKEYfolder, pKEYname)
            If Not value Is Nothing Then
                myString = System.Text.Encoding.Unicode.GetString(value, 0, value.Length)
            End If
        Catch
        End Try

        ' remove null character in the end of string
        If myString.Length = 1 Then
            If Asc(myString.Chars(0)) = 0 Then
                myString = ""
            End If
        ElseIf myString.Length > 1 AndAlso Asc(myString.Chars(myString.Length - 1)) = 0 Then
            myString = myString.Substring(0, myString.Length - 1)
        End If

        Return myString
    End Function

#End Region

    Public Shared Sub DelValue(ByVal pKEYroot As RootKey, _
                                                    ByVal pKEYfolder As String, ByVal pKEYname As String)
        Dim KeyHnd As Integer

        KeyHnd = 0
        Try
            ' Only the named value is removed. When the key cannot be opened, nothing happens and
            ' no error is reported.
            If RegOpenKeyEx(pKEYroot, pKEYfolder, 0, 0, KeyHnd) = 0 Then
                RegDeleteValue(KeyHnd, pKEYname)
            End If
        Finally
            If KeyHnd <> 0 Then
                RegCloseKey(KeyHnd)
            End If
        End Try
    End Sub
End Class

Public Class translateClass

    ''' <summary>
    ''' forms holds one entry per form from the loaded message file. labels holds the ;-separated
    ''' texts of the entry that Translate last picked.
    ''' </summary>
    Public forms() As String
    Public labels() As String

    ''' <summary>
    ''' A form's position in this list is the index of its entry in forms. With 17 names, the last
    ''' index, 16, is frmExit.
    ''' </summary>
    Public formNames() As String = New String() {"frmMenu", "Estadios", "Equipas", _
                                          "Termos", "frmOptions", _
                                          "frmSync", _
                                          "frmLiga", "frmTeam", "frmTeamStat", "frmTeamInfo", "frmTeamHist", _
                                          "frmWCup", "frmStadiums", "frmWCupHist", "frmWCupStat", _
                                          "frmAbout", _
                                          "frmExit"}

    ''' <summary>
    ''' These are parallel arrays indexed by language number, filled from fields 0, 1 and 3 of each
    ''' index record. langCount counts the records that were stored.
    ''' </summary>
    Public langDesc() As String
    Public langFile() As String
    Public langLBLs() As String
    Public langCount As Integer = 0
    ' LANGS VARS
    Public clang As String = "pt"
    ''' <summary>
    ''' Set the language through id rather than cid, so that clang follows langDesc.
    ''' </summary>
    Public cid As Integer = 0

    Public appName As String = "ObriVel Mobile Football"

    Public Sub New()
        Dim langs As String
        Dim infFile As String = getAppPath() & "\Data\Lang.dat"

        ' The ";;;|" prefix makes an all-empty record at index 0, so real languages start at 1.
        ' For example, the file text "A;a.txt;x;B" gives langDesc {"", "A"} and langFile {"",
        ' "a.txt"}.
        langs = ";;;|" & fileRead(infFile)
        stringClearLFCR(langs)
        langs = langs.Trim
        ' Trailing separators are stripped so that Split does not end with an empty record.
        Do While langs.EndsWith("|")
            langs = langs.Substring(0, langs.Length - 1).Trim
        Loop

        Dim iCount As Integer = 0
        Dim thisLang() As String = langs.Split("|")
        Dim eachLang() As String
        Dim langRecord As String

        ' The arrays are sized by the raw split count, which includes any skipped empty records,
        ' so their length can exceed langCount.
        ReDim Me.langDesc(thisLang.Length - 1)
        ReDim Me.langFile(thisLang.Length - 1)
        ReDim Me.langLBLs(thisLang.Length - 1)

        iCount = 0
        For Each langRecord In thisLang
            If Not langRecord = "" Then
                eachLang = langRecord.Split(";")
                Me.langDesc(iCount) = eachLang(0)
                Me.langFile(iCount) = eachLang(1)
                ' A record with fewer than four ;-separated fields throws here and stops
                ' construction.
                Me.langLBLs(iCount) = eachLang(3)
                iCount += 1
            End If
        Next
        Me.langCount = iCount

        Me.id = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang", 0)
        ' The value 0, which is also what an unset value reads as, means no saved choice. In that
        ' case index 1 is loaded as the fallback, then id is reset to 0, so lang holds the empty
        ' dummy description while forms holds the first real language's texts.
        If Me.id <> 0 Then
            Me.Load()
        Else
            Me.id = 1
            Me.Load()
            Me.id = 0
        End If
    End Sub


    Public Sub Load()
        ' The file name comes from the current cid, so id must be set before Load is called.
        Dim infFile As String = getAppPath() & "\Data\" & Me.langGetFile

        ' MESSAGE FILE
        Dim langs As String = fileRead(infFile) & "||||"
        stringClearLFCR(langs)
        Me.forms = langs.Split("|")
    End Sub

    Public Property id() As Integer
        Get
            id = cid
        End Get
        Set(ByVal Value As Integer)
            cid = Value
            ' Setting id also sets lang, so an index outside langDesc throws before cid is used
            ' anywhere else.
            lang = langDesc(cid)
        End Set
    End Property

    Public Property lang() As String
        Get
            lang = clang
        End Get
        Set(ByVal Value As String)
            clang = Value
        End Set
    End Property

    Public Property langGetFile() As String
        Get
            ' The setter discards its value, so the file name always follows cid.
            langGetFile = langFile(cid)
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    Public Sub Translate(ByVal pFORMid As Integer)
        ' pFORMid indexes forms directly, so a value past its bounds throws.
        Me.labels = Me.forms(pFORMid).Split(";")
    End Sub

    Public Sub Translate(ByVal pFORMname As String)
        Dim count As Integer = 0
        Dim formName As String
        For Each formName In formNames
            If pFORMname = formName Then
                Exit For
            End If
            count += 1
        Next

        ' A match leaves count at that name's position. With no match, count reaches 17 and is
        ' clamped to 16, so an unknown name is translated as frmExit.
        If count >= formNames.Length() Then
            count = formNames.Length() - 1
        End If

        Me.Translate(count)
    End Sub
End Class

''' <summary>
''' Keeps a mini-league user's session and score predictions, with login details in the registry and
''' predictions and downloaded lists in data files. The constructor restores the stored identity.
''' checkUser logs in against the server and records the returned id, name, team and team id, and
''' getHallOfFame and getListaApostas use that team id in their queries. Predictions exist both as
''' one semicolon-separated string in Raw and as its split form in Golos: callers edit Golos, set
''' Changed, then call SaveChanges. The load methods read cached files at most once, while the get
''' methods fetch from the server and rewrite those caches.
''' </summary>
Public Class clMiniLiga
    Public Const URL As String = "http://www.obrivel.net/mf/"

    Public Enviar As Boolean = False
    ''' <summary>
    ''' Restored by the constructor and written back to the registry by every Save, together with
    ''' the predictions file.
    ''' </summary>
    Public AEnviar As String = ""

    Public USERid As Integer = 0
    Public EQUIPAid As Integer = 0
    Public USERname As String = ""
    Public USERpasswd As String = ""
    Public USERnome As String = ""
    Public USERequipa As String = ""
    Public ProxJogo As Integer = 0
    Public HallOfFame() As String
    Public ListaApostas() As String
    Public FILENAME As String = gAPPdata & "Apostas.dat"
    Public Raw As String = ""
    Public Golos() As String
    ''' <summary>
    ''' Only SaveChanges checks this flag, so callers must set it after editing Golos; Save clears
    ''' it.
    ''' </summary>
    Public Changed As Boolean = False

    Public Sub New()
        USERid = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "ML.ID", 0)
        EQUIPAid = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "ML.EQUIPAID", 0)
        USERname = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.USER", "")
        USERpasswd = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.PASS", "")
        USERnome = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.NOME", "")
        USERequipa = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.EQUIPA", "")
        AEnviar = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar", "")
    End Sub
    Public Sub Load()
        ' Runs only while Raw is empty, so later calls keep the in-memory predictions instead of
        ' rereading the file.
        If Raw = "" Then
            Dim V = fileRead(FILENAME)
            ' fileRead reports a failure as text beginning with "ERRO:", which is tested here
            ' instead of an exception.
            If V.StartsWith("ERRO:") Then
                ' A string of separators alone, so Golos gets an empty entry per slot and indexing
                ' still works with no saved file.
                Raw = ";;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;;"
            Else
                Raw = V
            End If
            Golos = Raw.Split(";")

        End If

    End Sub
    Public Sub Save()

        fileWriteString(FILENAME, Raw)
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.AEnviar", AEnviar)


        Changed = False
    End Sub
    Public Sub SaveChanges()
        If Changed Then
            ' Rebuilds Raw from Golos so the edits reach disk; Save alone writes Raw as it stands.
            Raw = String.Join(";", Golos)
            Save()
        End If
    End Sub
    Public Sub loadHallOfFame()
        ' Skips the file when getHallOfFame or an earlier call has already filled the array.
        If HallOfFame Is Nothing Then
            HallOfFame = fileReadEx(gAPPdata & "halloffame.dat", "|")
        End If
    End Sub
    Public Sub loadListaApostas()
        If ListaApostas Is Nothing Then
            ListaApostas = fileReadEx(gAPPdata & "ListaApostas.dat", "|")
        End If
    End Sub

    Public Function checkUser(ByVal pNOME As String, ByVal pPASSWORD As String) As Integer
        USERname = pNOME
        USERpasswd = pPASSWORD
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.USER", USERname)
        ' The password is kept in memory only, and one stored before is removed.
        Registry.DelValue(Registry.RootKey.LocalMachine, cREGfolder, "ML.PASS")
        ' Name and password are escaped so characters such as & cannot split the query; on
        ' smartphones "standard" is appended, giving so=wmstandard.
        Dim vURL As String = URL & "login.aspx?username=" & Uri.EscapeDataString(pNOME) & "&password=" & Uri.EscapeDataString(pPASSWORD) & "&appid=" & gAPPid & "&so=wm"
        If gSMARTPHONE Then
            vURL = vURL & "standard"
        End If
        Dim results = httpRead(vURL, "UTF-8")
        ' A return of 0 means the login failed, and the stored identity is left unchanged.
        If results.StartsWith("ERRO") Then
            Return 0
        End If
        ' The reply is read as id;name;team;teamId, and a reply with fewer than four fields throws
        ' here.
        Dim US() As String = results.Split(";")
        USERid = cNum(US(0))
        USERnome = US(1)
        USERequipa = US(2)

        ' Val gives 0 for non-numeric text instead of raising an error.
        EQUIPAid = Val(US(3))
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "ML.ID", USERid)
        Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "ML.EQUIPAID", EQUIPAid)
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.NOME", USERnome)
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "ML.EQUIPA", USERequipa)
        Return USERid
    End Function
    Public Function sendAposta(ByVal pJOGOid As Integer, ByVal pGOLOS1 As String, ByVal pGOLOS2 As String) As Boolean
        ' The goal strings go into the query exactly as passed.
        Dim vURL As String = URL & "aposta.aspx?userID=" & USERid & "&jogoid=" & pJOGOid & "&golos1=" & pGOLOS1 & "&golos2=" & pGOLOS2
        Dim results = httpRead(vURL, "UTF-8")
        If results.StartsWith("ERRO") Then
            Return False
        Else
            Return True
        End If

    End Function
    Public Function getHallOfFame() As Boolean
        Dim vURL As String = URL & "halloffame.aspx?idequipa=" & EQUIPAid & "&equipaid=" & EQUIPAid
        Dim results = httpRead(vURL, "UTF-8")
        If results.StartsWith("ERRO") Then
            Return False
        End If
        ' The raw reply is cached so the load method can rebuild the same array offline.
        HallOfFame = results.Split("|")
        fileWriteString(gAPPdata & "HallOfFame.dat", results)
        Return True
    End Function

    Public Function getListaApostas() As Boolean
        Dim vURL As String = URL & "listaApostas.aspx?idequipa=" & EQUIPAid & "&equipaid=" & EQUIPAid
        Dim results = httpRead(vURL, "UTF-8")
        If results.StartsWith("ERRO") Then
            Return False
        End If
        ListaApostas = results.Split("|")
        fileWriteString(gAPPdata & "ListaApostas.dat", results)
        Return True
    End Function
End Class

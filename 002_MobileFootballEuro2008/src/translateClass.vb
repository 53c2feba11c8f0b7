''' <summary>
''' Loads user-interface text for the selected language from files in the application's Data folder.
''' The constructor parses Lang.dat into parallel per-language arrays, takes the language index
''' stored in the registry, then calls Load. Load reads that language's file into one label list per
''' form and copies fixed positions into named captions and into the city, stadium and team arrays.
''' Translate points labels at one form's entries, and the lookup methods map short codes to the
''' loaded strings, so Load must run before any of them. Index 0 of the language arrays is a blank
''' placeholder, and langGetFile steers it to 1.
''' </summary>
Public Class translateClass
    '***************************************************************
    '''<summary> Translations Class
    '''         - Reads from file the language files for translations and
    '''             intializes strings accordingly
    '''</summary>
    Public formNames() As String = {"frmMenu", "Estadios", "Equipas", "Termos", _
                                     "frmStadiums", "frmTeam", "frmTeamStat", "frmTeamHist", _
                                     "frmHist", "frmHistLbl", "frmStats", "Paises", "frmOptions", "frmSync", _
                                     "frmApostas", "frmWCup", "frmWCupHist", _
                                     "frmSync2", "frmAbout", "frmExit"}

    ''' <summary>
    ''' Parallel arrays indexed by language id, filled from fields 0, 1, 2 and 4 of each Lang.dat
    ''' entry. Slot 0 comes from the blank placeholder entry.
    ''' </summary>
    Public langDesc() As String
    Public langFile() As String
    Public langFeed() As String
    Public langVers() As String
    ''' <summary>
    ''' Number of nonempty entries parsed, placeholder included. The arrays may hold extra empty
    ''' slots beyond this count.
    ''' </summary>
    Public langCount As Integer = 0

    ''' <summary>
    ''' One element per form, in formNames order, each holding a ';'-separated list of labels.
    ''' </summary>
    Public forms() As String        'para indexação directa
    ''' <summary>
    ''' The current form's labels, replaced on every Translate call.
    ''' </summary>
    Public labels() As String
    ''' <summary>
    ''' Cidades and Estadios have twelve slots each; Load fills only the first eight, and the rest
    ''' stay empty.
    ''' </summary>
    Public Cidades() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}
    Public Estadios() As String = {"", "", "", "", "", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' 45 slots, of which Load fills the first 31.
    ''' </summary>
    Public Equipas() As String = {"", "", "", "", "", "", "", "", "", "", "", _
                                  "", "", "", "", "", "", "", "", "", "", "", _
                                  "", "", "", "", "", "", "", "", "", "", "", "", _
                                  "", "", "", "", "", "", "", "", "", "", ""}

    Public cIN As String
    Public cAT As String
    Public cDIAS As String
    Public Meses() As String

    Public lblJornadas() As String = {"j#", "d#", "o#", "q#", "m#", "f#", "g#"}    'prefixos por defeito
    Public txtJornadas() As String

    'grupos
    Public cSIGLAS As String = ",pf,fg,q,,m,,3,,2,,1,,f,,  ,  ,p,,o,,"
    ''' <summary>
    ''' Two-character final-phase group codes, checked by getHistLabel.
    ''' </summary>
    Public cGRUPOf As String = "gAgBgCgDgEgFgGgHgIgJgKg1g2g3g4"
    ''' <summary>
    ''' Single-character qualifying-phase group codes.
    ''' </summary>
    Public cGRUPOp As String = "ABCDEFGHIJ123456789"

    Public cGrupo As String
    Public cFase1 As String
    Public cOitavos As String
    Public cQuartos As String
    Public cMeias As String
    Public cTerceiro As String
    Public cSegundo As String
    Public cGanhou As String
    Public cFinal As String
    Public cPts As String
    Public Golos As String
    Public cFaseApur As String
    Public cFaseFinal As String
    Public cFaseGrupos As String

    ''' <summary>
    ''' The raw text of form 11, which getTeamName searches for "#code;name" entries.
    ''' </summary>
    Public Paises As String = ""

    ''' <summary>
    ''' Keeps form 3's labels after later Translate calls replace labels. This works because each
    ''' Split builds a new array.
    ''' </summary>
    Public cLabels() As String

    Public clang As String = "pt"
    ''' <summary>
    ''' Language index; 0 is the placeholder slot.
    ''' </summary>
    Public cid As Integer = 0
    Public appName As String = "ObriVel Mobile Football"

    Sub New()
        '/language file goes in istalldir+\Data
        Dim fileName As String = getAppPath() + "\Data\Lang.dat"

        Dim cFILEint As String
        ' The ";;;;;|" prefix adds an empty first entry with five fields, so real languages start
        ' at index 1 and slot 0 holds blank strings.
        Dim text As String = ";;;;;|" & fileRead(fileName)
        Dim tSPLIT() As String
        Dim iSPLIT As Integer = 0

        stringClearLFCR(text)
        text = text.Trim()
        ' Removes trailing '|' separators so that no empty entry is counted at the end.
        While text.EndsWith("|")
            text = text.Substring(0, text.Length - 1).Trim
        End While

        ''ciclo estável
        iSPLIT = 0
        ' Each array gets one slot per '|'-separated segment, the placeholder included.
        ReDim langDesc(text.Split(CChar("|")).Length - 1)
        ReDim langFile(text.Split(CChar("|")).Length - 1)
        ReDim langFeed(text.Split(CChar("|")).Length - 1)
        ReDim langVers(text.Split(CChar("|")).Length - 1)
        iSPLIT = 0
        For Each cFILEint In text.Split(CChar("|"))
            ' Empty segments are skipped, so later entries move down one index. Each nonempty
            ' segment needs at least five ';' fields or the indexing throws. For example,
            ' "desc;file;feed;x;ver" stores desc, file, feed and ver, and field 3 is ignored.
            If cFILEint <> "" Then
                tSPLIT = cFILEint.Split(CChar(";"))
                langDesc(iSPLIT) = tSPLIT(0)
                langFile(iSPLIT) = tSPLIT(1)
                langFeed(iSPLIT) = tSPLIT(2)
                langVers(iSPLIT) = tSPLIT(4)
                iSPLIT += 1
            End If
        Next

        langCount = iSPLIT

        ''Cod Portugal
        id() = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Lang")

        ''localizado
        Load()

    End Sub
    Public Sub Load()

        ' langGetFile turns an id of 0 into 1, so when the Lang registry value is missing (and
        ' reads as 0) the first real language loads.
        Dim fileName As String = getAppPath() + "\Data\" & langGetFile

        ' The extra "||||" gives forms trailing empty elements.
        Dim cFILEint As String = fileRead(fileName) & "||||"

        stringClearLFCR(cFILEint)

        ' Gives one entry per form in formNames order, so forms(3) is the "Termos" entry and
        ' forms(11) the "Paises" entry.
        forms = cFILEint.Split(CChar("|"))

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''Labels elementos de interface

        ''Labels comuns valores compostos
        Translate(3)
        ' Form 3 holds shared captions at fixed positions. cIN and cAT carry their own padding
        ' spaces so that getLocalDesc can join them directly.
        cIN = labels(1) + " "
        cAT = " " & labels(2) + " "
        cDIAS = labels(3)
        cGrupo = labels(4)
        cFase1 = labels(5)
        ' This caption is read from position 17; position 6 feeds cFaseGrupos below.
        cOitavos = labels(17)
        cQuartos = labels(7)
        cMeias = labels(8)
        cTerceiro = labels(9)
        cSegundo = labels(10)
        cGanhou = labels(11)
        cFinal = labels(12)
        cPts = labels(13)
        Golos = labels(14)
        cFaseApur = labels(15)
        cFaseFinal = labels(16)
        cFaseGrupos = labels(6)

        cLabels = labels ''para indexação directa de labels

        ''carrega cidades e estádios
        Translate(1)
        ' Labels 1–8 are cities and 9–16 are stadiums, both copied into slots 0–7. Form 1 needs at
        ' least 17 labels or Array.Copy throws.
        Array.Copy(labels, 1, Cidades, 0, 8)
        Array.Copy(labels, 9, Estadios, 0, 8)

        ''carrega equipas
        Translate(2)
        ' Labels 0–30 fill Equipas 0–30, so form 2 needs at least 31 labels.
        Array.Copy(labels, 0, Equipas, 0, 31)

        ''carrega paises
        Paises = forms(11)


    End Sub
    '''<summary>
    ''' LanguageFileID (0... count-1)
    '''<summary>
    Public Property id() As Integer
        Get
            Return cid
        End Get
        Set(ByVal Value As Integer)
            cid = Value
            ' Setting id also sets lang to that language's description. An id outside the arrays
            ' throws.
            lang() = langDesc(cid)
        End Set
    End Property
    '''<summary>
    ''' language descriptor (long,short)
    '''<summary>
    Public Property lang() As String
        Get
            Return clang
        End Get
        Set(ByVal Value As String)
            clang = Value
        End Set
    End Property
    '''<summary>
    ''' language file descriptor set according to value
    '''<summary>
    Public Property langGetFile() As String
        Get
            ' Reading the file name rewrites cid from 0 to 1 without updating lang, so the
            ' placeholder entry is never used as a file.
            If cid = 0 Then
                cid = 1
            End If
            Return langFile(cid)
        End Get
        Set(ByVal Value As String)
            '' cannot set !
        End Set
    End Property
    '''<summary>
    ''' Hora Local com contexto
    '''<summary>
    Default Public ReadOnly Property getLocalDesc(ByVal pINDEX As Integer) As String
        Get
            ' Joins the captions around the city and stadium at the same index. For example,
            ' captions "in" and "at" with city C and stadium S give "in C at S". Indexes 8–11 give
            ' only the captions around empty names.
            Return cIN + Cidades(pINDEX) + cAT + Estadios(pINDEX)
        End Get
    End Property
    '''<summary>
    ''' FEED URL set according language
    '''<summary>
    Public ReadOnly Property getFEEDurl() As String
        Get
            ' Unlike langGetFile, this does not redirect index 0, so while cid is 0 it returns the
            ' placeholder's empty feed.
            Return langFeed(cid)
        End Get
    End Property
    '''<summary>
    ''' Traduz labels de determinado formulário
    '''<summary>
    Public Sub Translate(ByVal pFORMid As Integer)
        labels = forms(pFORMid).Split(CChar(";")) 'retorna as linhas de labels de um formulário que é indicado pelo id
    End Sub
    Public Sub Translate(ByVal pFORMname As String)
        Dim iFORM As Integer = 0
        ' Linear search; iFORM ends at the matching element's position.
        For Each cFORM As String In formNames
            If pFORMname = cFORM Then Exit For
            iFORM += 1
        Next
        ' An unknown name leaves iFORM at formNames.Length, which is clamped to the last form,
        ' "frmExit".
        If iFORM >= formNames.Length Then
            iFORM = formNames.Length - 1
        End If
        Translate(iFORM)
    End Sub


    Public Function getFase(ByVal pSIGLA As String) As String
        ' Codes match case-insensitively; any other code returns Nothing.
        Select Case pSIGLA.ToLower
            Case "f1"
                Return cFase1
            Case "fg"
                Return cFaseGrupos
            Case "qf"
                Return cQuartos
            Case "mf"
                Return cMeias
            Case "3"
                Return cTerceiro
            Case "2"
                Return cSegundo
            Case "1"
                Return cGanhou
        End Select
        Return Nothing
    End Function

    Public Function getTeamName(ByVal pSIGLA As String) As String

        ' Paises holds entries of the form "#code;name". The name is taken from just after
        ' "#code;" up to one character before the next '#', or to the end for the last entry.
        If pSIGLA.StartsWith("#") Then
            'descobre na lista de paises
            Dim vLEN As Integer = pSIGLA.Length + 2
            ' Example: with Paises "#AB;Name;#CD;..." and pSIGLA "#AB", vLEN is 5, vINDEX is 0 and
            ' the next '#' is at 9, so Substring(4, 4) gives "Name". With "#AB;Name" alone,
            ' vINDEXfim becomes 9 and the result is the same.
            Dim vINDEX As Integer = Paises.IndexOf(pSIGLA + ";")
            If vINDEX >= 0 Then
                Dim vINDEXfim As Integer = Paises.IndexOf("#", vINDEX + vLEN)
                If vINDEXfim < 0 Then vINDEXfim = Paises.Length + 1
                Return Paises.Substring(vINDEX + vLEN - 1, vINDEXfim - vINDEX - vLEN)
            End If
            'caso contrario gera resposta por defeito
            Return pSIGLA
        End If

        'caso contrario devolve equipas já carregadas
        Dim vEQUIPA As Integer = CInt(cNum(pSIGLA) - 1)
        ' The -1 and +1 cancel, so Equipas is indexed directly by cNum's result.
        Return Equipas(vEQUIPA + 1)
    End Function
    '''<summary>
    ''' Label de cabecalho do histórico (grupos, oitavos ...)
    '''<summary>
    Public Function getHistLabel(ByVal pSIGLA As String) As String
        Dim vI As Integer
        ' cSIGLAS places its codes between commas at three-character steps, so the match position
        ' divided by 3, plus 5, picks the caption. For example, "pf" at 0 gives label 5 (cFase1),
        ' "q" at 6 gives 7 (cQuartos) and "o" at 33 gives 16 (cFaseFinal).
        vI = cSIGLAS.IndexOf("," & pSIGLA & ",")
        If vI >= 0 Then
            Return cLabels(CInt(vI / 3 + 5))
        End If

        If pSIGLA.Length > 1 Then
            ' Two-character final-phase codes such as "gB" give the group caption, the character
            ' after "g" and the final-phase caption in brackets.
            vI = cGRUPOf.IndexOf(pSIGLA)
            If vI >= 0 Then
                Return cLabels(4) & " " & pSIGLA.Substring(1, 1) & " (" & cFaseFinal & ")"
            End If
        End If

        ' A qualifying-group code such as "C" gives the group caption, the code and the
        ' qualifying-phase caption.
        vI = cGRUPOp.IndexOf(pSIGLA)
        If vI >= 0 Then
            Return cLabels(4) & " " & pSIGLA & " (" & cFaseApur & ")"
        End If

        ' A code that matches nothing returns an empty string.
        Return ""

    End Function

End Class

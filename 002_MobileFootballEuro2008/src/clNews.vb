''' <summary>
''' News lives in Raw as one string. Items are separated by '^' and fields by '§', and unread items
''' carry "§#NEW§".
''' </summary>
Public Class clNews

    Public Const URLchk As String = "http://www.lanraren.com/apps/TechDays2008.htm" ''página de check-update
    Public FILENAME As String = gAPPdata & "Euro2008news.dat"
    Public URL As String = ""
    Public Raw As String = ""
    Public News() As String
    Public Changed As Boolean        ''indicador de mudança da matriz de dados
    Public Subscribed As Boolean      ''indicador de subscrição efectuada

    Public Sub New()
        ''inicializa URL
        URL = Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "News.URL", URL)
        ' Subscribed is set only when the stored value is exactly "1".
        Subscribed = (Registry.GetString(Registry.RootKey.LocalMachine, cREGfolder, "News.OK", "0") = "1")
    End Sub

    Public Sub Load()
        Dim sFile As String = fileRead(FILENAME)

        ' A result starting with "ERRO:" is treated as a failed read, which means no news.
        If sFile.StartsWith("ERRO:") Then
            Raw = ""
        Else
            Raw = sFile
        End If
        ' An empty Raw still gives one empty element.
        News = Raw.Split(CChar("^"))
    End Sub

    Public Sub Save()
        fileWriteString(FILENAME, Raw)
        Changed = False
    End Sub

    Public Sub SaveChanges()
        If Not Changed Then Return

        'News.Length settings
        Dim vMAX As Integer = 20
        ' From index 20 on, items that are no longer new are blanked, so the list shrinks toward
        ' 20 entries as items get read.
        For i As Integer = News.Length - 1 To vMAX Step -1
            If News(i).IndexOf("§#NEW§") < 0 Then
                News(i) = ""
            End If
        Next

        Raw = String.Join("^", News) 'redefine raw data
        ' This is a single pass, so "^^^" becomes "^^". Runs of blanked items can still leave
        ' empty entries.
        Raw = Raw.Replace("^^", "^")  'elimina duplicações
        Save()
    End Sub

    Public Sub reInit()

        URL = ""
        Raw = ""
        News = Nothing
        Changed = True
        ' This writes an empty file. News stays Nothing until the next Load or updateFEED.
        Save()

    End Sub

    Public Function Check() As Boolean
        '''<summary>
        ''' Actualiza News dataset após alterações do user
        '''<summary>
        Raw = String.Join("^", News) 'redefine raw data
        If Raw.IndexOf("§#NEW§") >= 0 Then Return True
        Return False
    End Function

    Public Sub getCHECKurl()

        'URLchk
        Dim sFEED As String = httpRead(URLchk, "windows-1252")

        If sFEED.StartsWith("ERRO:") Then
            Return
        End If

        'Alterar URL em caso de descrição válida
        Dim vNEW() As String = sFEED.Split(CChar(","))
        ' Only the second comma-separated field is used, and only in memory; the stored URL is
        ' unchanged.
        If vNEW.Length >= 2 AndAlso vNEW(1) <> "" Then
            URL = vNEW(1)
        End If

    End Sub

    Public Function getText(ByRef pITEM As String, ByVal pTAG As String) As String
        Dim ini, fin As Integer
        ini = pITEM.IndexOf("<" & pTAG)
        fin = pITEM.IndexOf("</" & pTAG)
        ' A tag at position 0 counts as not found. Items start with "<item>", so inner tags never
        ' sit at 0. Only the first occurrence of each tag is used.
        If ini <= 0 Or fin <= 0 Or fin - ini < 1 Then
            Return ""
        End If

        ' Skips to the end of the opening tag, so tags with attributes still work.
        ini = pITEM.IndexOf(">", ini)

        Return pITEM.Substring(ini + 1, fin - ini - 1)
    End Function

    Public Function resumeDesc(ByRef pDESC As String) As String
        '''<summary>
        ''' Sintetiza descrição a um nível que é possível ver no dispositivo seleccionado
        '''<summary>
        Dim retVal As String = pDESC
        ' The text is cut to 200 characters before tags are removed, so the result can be shorter
        ' than 200.
        If pDESC.Length > 200 Then retVal = pDESC.Substring(0, 200)

        '''<summary>
        ''' corrige a descrição
        '''<summary>
        clearTAGS(retVal)

        ' Cuts at the first separator at or after position 110. For example, a space at 115 gives
        ' 115 characters. With no separator, the text is kept whole.
        If retVal.Length > 120 Then
            Dim i As Integer = 0
            Dim c As String
            For i = 110 To retVal.Length - 1
                c = retVal(i)
                If c = " " OrElse c = "." OrElse c = "," _
                OrElse c = "-" OrElse c = "_" _
                OrElse c = "!" OrElse c = ":" _
                OrElse c = ";" OrElse c = "?" Then
                    retVal = retVal.Substring(0, i)
                    Exit For
                End If
            Next
        End If

        Return retVal

    End Function

    Public Sub clearTAGS(ByRef pITEM As String)
        Dim iINI As Integer = 0
        Dim iFIM As Integer = 0

        Dim sVar As String
        sVar = pITEM.Replace(">;", ">")

        'clear all tags enclosed < >
        Do
            iINI = sVar.IndexOf("<")
            If iINI < 0 Then Exit Do
            iFIM = sVar.IndexOf(">", iINI)
            ' An unclosed '<' removes everything from it to the end.
            If iFIM < 0 Then
                sVar &= ">"
                iFIM = sVar.Length - 1
            End If
            If iINI > 0 Then
                If iFIM < sVar.Length - 1 Then
                    sVar = sVar.Substring(0, iINI) & sVar.Substring(iFIM + 1)
                Else
                    sVar = sVar.Substring(0, iINI)
                End If
            Else
                sVar = sVar.Substring(iFIM + 1)
            End If
        Loop
        pITEM = sVar
    End Sub

    Public Function readFEED() As Boolean
        ''2008.04.01
        If URL = "" Then
            ' An empty URL falls back to the current language's feed.
            URL = Translate.getFEEDurl   'lingua correspondente
        End If

        Dim sFEED As String = httpRead(URL, "utf-8")
        Dim iVar As Integer = 0
        Dim sDESC As String = ""
        Dim sNewsID As String = ""
        Dim sTit As String = ""

        If sFEED.StartsWith("ERRO:") Then
            Return False
        End If

        waitEvents()

        '''<summary>
        '''convert text RSS to array
        '''<summary>
        'first item
        iVar = sFEED.IndexOf("<item>")
        If iVar < 0 Then Return False

        'cut before first item
        sFEED = sFEED.Substring(iVar)

        'corrige HTML tags e entidades do CDATA
        sFEED = sFEED.Replace("&amp;", "&")
        sFEED = sFEED.Replace("&nbsp;", " ")
        sFEED = sFEED.Replace("&lt;", "<")
        sFEED = sFEED.Replace("&gt;", ">")
        sFEED = sFEED.Replace("<BR>", vbLf)
        sFEED = sFEED.Replace("<b>", "")
        sFEED = sFEED.Replace("</b>", "")
        sFEED = sFEED.Replace("<B>", "")
        sFEED = sFEED.Replace("</B>", "")
        ' '§' becomes the item separator, so any '§' already in the feed also splits items.
        sFEED = sFEED.Replace("</item>", "§")

        Dim vITEMS() As String = sFEED.Split(CChar("§"))

        waitEvents()

        '''<summary>
        ''' CONSTRUÇÃO DE VÁRIOS ITEMS
        ''' podemos ter 0..n items no canal de notícias; só os que ainda não existem na lista
        ''' são acrescentados, no formato:
        ''' <título>§<data>§<descrição>§<link>§<news_id>§#NEW§<extra>^
        ''' usa-se o estado new para identificar as novas. A partir do momento em que são acrescentadas ao
        ''' acervo da aplicação, é retirado o estado das anteriores.
        '''<summary>

        Dim iITEM As Integer = 0
        Dim sNOVO As String = ""
        Dim sDESC2 As String = ""

        For iITEM = 0 To vITEMS.Length - 1

            'if this is one item then process accordingly (line breaks between items are skipped)
            If vITEMS(iITEM).Trim.StartsWith("<item>") Then

                'obtém identificador do item
                sNewsID = getNEWSid(vITEMS(iITEM))

                'actualiza lista de objects
                If Raw = "" Or Raw.IndexOf("§" & sNewsID & "§") < 0 Then 'descobre se existe na lista

                    'Incremental construction (adding new & updating)
                    'update news
                    sDESC = getText(vITEMS(iITEM), "description")
                    ' Kept empty so every item has the same number of fields.
                    sDESC2 = ""
                    sTit = getText(vITEMS(iITEM), "title")

                    '***********************************************************
                    'adds new items
                    sNOVO &= sTit & "§" & _
                            getText(vITEMS(iITEM), "pubDate") & "§" & _
                            sDESC & "§" & _
                            getText(vITEMS(iITEM), "link") & "§" & _
                            sNewsID & _
                            "§#NEW§" & _
                            sDESC2 & "^"
                    '***********************************************************

                End If
            End If

        Next
        waitEvents()

        '''
        ''' ending operations ...
        '''
        If sNOVO <> "" Then
            updateFEED(sNOVO)
            Return True
        End If
        Return False
    End Function

    Public Sub updateFEED(ByVal pNOVO As String)
        ''inserts new items at the beginning of content
        ''order is by order of document (server return order)
        Dim sVAR As String
        ' "§#NEW§" becomes "§§", which keeps the field count. Only the items just added stay new,
        ' and they go first in server order.
        sVAR = Raw.Replace("§#NEW§", "§§")
        Me.Raw = pNOVO & sVAR
        ''call save processes (update news and save)
        News = Raw.Split(CChar("^"))
        Save()
    End Sub

    Public Function getNEWSid(ByVal pTEXTO As String) As String
        On Error Resume Next
        Dim vI1 As Integer = 0
        Dim vI2 As Integer = 0
        vI1 = pTEXTO.IndexOf("newsid=")

        If vI1 < 0 Then Return ""
        vI2 = pTEXTO.IndexOf(".html?", vI1)

        If vI2 <= vI1 Then Return ""
        ' Takes the text between "newsid=" and the next ".html?", so "newsid=123.html?x" gives
        ' "123".
        Return pTEXTO.Substring(vI1 + 7, vI2 - vI1 - 7)

    End Function

End Class

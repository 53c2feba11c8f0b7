' Holds the program's shared state and utilities: paths, registry-backed settings, fonts, brushes,
' data objects and the menu form, as module fields initialised in declaration order. Main detects
' a smartphone platform and runs appInit, which loads the embedded image, sets transparent colour
' keys and reads settings through appLoadCnf. Main then shows the menu modally and exits when it
' closes. appSaveCnf writes the settings back. File and HTTP readers report failure as text
' starting with "ERRO:" instead of throwing, and callers such as fileReadEx test that prefix.
Imports System.IO
Imports System.Reflection
Imports System.Drawing.Imaging

Module modApp
    Public gAPPid As String
    Public Const cCUBO As String = "."

    '-----------------------------------------------------------------
    ' Constantes e variáveis gerais
    '-----------------------------------------------------------------
    Public cAPPpath As String = getAppPath()
    Public cAPPvers As String = "002"

    Public cSCREENw As Integer = 0
    Public cSCREENh As Integer = 0
    Public cSCREEN As Rectangle
    Public cLANDSCAPE As Boolean
    Public cTITULOw As Integer = 0
    Public gSMARTPHONE As Boolean
    Public gDEVICEname As String

    Public gAPPpath As String = getAppPath()
    ''' <summary>
    ''' The data and ads folders end with a backslash so file names can be appended directly, unlike
    ''' gAPPpath itself.
    ''' </summary>
    Public gAPPdata As String = gAPPpath & "\Data\"
    Public gAPPads  As String = gAPPpath & "\Ads\"
    Public gDEBUG As String = ""
    ''' <summary>
    ''' Raised elsewhere to stop a download; httpRead checks it after each chunk.
    ''' </summary>
    Public gCANCEL As Boolean = False
    Public gOS As OperatingSystem = Environment.OSVersion
    ''' <summary>
    ''' The version string is compared with "5" as text, not as a number.
    ''' </summary>
    Public gWM5 As Boolean = gOS.Version.ToString >= "5"
    Public gDEVICEinvalid As Boolean = False

    Public gUPDTnews As Boolean = True
    Public gUPDTjogos As Boolean = True
    Public gUPDTliga As Boolean = True
    Public gNEWversion As Boolean = False
    Public gUNREADnews As Boolean = False
    Public gFIRSTtime As Boolean = True

    '-----------------------------------------------------------------
    ' Identificação de dispositivo e definição de configuração
    '-----------------------------------------------------------------
    Public gCNFdiff As Integer 'hora no servidor
    Public gCNFmyTeam As Integer
    Public gCNFmapKeyb As Boolean
    Public gCNFkey1 As String
    Public gCNFlastUpdt As String
    Public gCNFlastMsg As String

    '-----------------------------------------------------------------
    'imagens
    '-----------------------------------------------------------------
    Public gIMAGEMattr As New ImageAttributes
    ''' <summary>
    ''' appInit gives each of these one colour key, so pixels of that colour are left out when an
    ''' image is drawn with them.
    ''' </summary>
    Public gIMAGEMlogo As New ImageAttributes
    Public gTABHattr As New ImageAttributes
    Public gIMAGEM, gIMAGEMestd1, gIMAGEMestd2 As Image
    '-----------------------------------------------------------------
    'fontes
    '-----------------------------------------------------------------
    Public gFONTmenu As New Font(FontFamily.GenericSansSerif, 11, FontStyle.Bold)
    Public gFONTtabs As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
    Public gFONTsmall As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Regular)
    Public gFONTsmallb As New Font(FontFamily.GenericSansSerif, 8, FontStyle.Bold)
    Public gFONTmini As New Font(FontFamily.GenericSansSerif, 7, FontStyle.Regular)
    '-----------------------------------------------------------------
    'cores, brushes & pens
    '-----------------------------------------------------------------
    Public gBRUSHblack As New SolidBrush(Color.Black)
    Public gBRUSHgray As New SolidBrush(Color.DarkGray)
    Public gBRUSHwhite As New SolidBrush(Color.White)
    Public gBRUSHtabs As New SolidBrush(Color.FromArgb(102, 102, 102))
    'strings Util de trabalho e registo 
    '-----------------------------------------------------------------
    Public Const cREGfolder As String = "Software\ObriVel\MobileFootballE2008"
    '-----------------------------------------------------------------
    '-----------------------------------------------------------------
    ' Variaveis de programa
    '-----------------------------------------------------------------
    Public Reg As Registry = New Registry
    Public Translate As New translateClass
    Public News As New clNews
    Public gLIGA As New clLigas
    Public gJOGO As New clJogo
    Public gMINIliga As New clMiniLiga
    ''' <summary>
    ''' The menu form is constructed during module initialisation, before Main runs; alsLinkFlags
    ''' and appSaveCnf reach into it.
    ''' </summary>
    Public gfMENU As New frmMenu
    ''' <summary>
    ''' Moves through 1, 2 and 3 on successive starts; see appLoadCnf.
    ''' </summary>
    Public gEXITpubl As Integer
    '**************************************************************************
    Sub Main()
        gSMARTPHONE = winAPI.getPlatform().IndexOf("SMARTPHONE") >= 0
        ' Images and settings are loaded before the menu is initialised. ShowDialog blocks until
        ' the menu closes, after which the application exits.
        appInit()

        gfMENU.init()
        gfMENU.ShowDialog()
        Application.Exit()
    End Sub
    Sub appInit()
        imageLoadResource()
        Dim vCOR As Color = Color.FromArgb(255, 255, 255)
        ' Colour keys: white for general images, RGB 42,102,49 for the logo and black for tab
        ' headers.
        gIMAGEMattr.SetColorKey(vCOR, vCOR)

        vCOR = Color.FromArgb(42, 102, 49)
        gIMAGEMlogo.SetColorKey(vCOR, vCOR)

        vCOR = Color.Black
        gTABHattr.SetColorKey(vCOR, vCOR)

        appLoadCnf()
    End Sub
    Sub appLoadCnf()
        ' Each read has a default that is used when the entry is absent. Flags are stored as 1 or
        ' 0.
        gAPPid = Reg.GetString(Registry.RootKey.LocalMachine, cREGfolder, "AppID", "1")
        gFIRSTtime = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "FirstTime", 1) = 1
        gCNFdiff = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Diff", 99)
        ' 99 marks an offset that was never stored, so the device's UTC offset minus one hour is
        ' used; a device at UTC+2 gets 1.
        If gCNFdiff = 99 Then
            gCNFdiff = TimeZone.CurrentTimeZone.GetUtcOffset(Date.Now).Hours - 1
        End If

        gCNFmyTeam = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "MyTeam", -1)
        gCNFmapKeyb = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "MapKeyb", 0) = 1
        gCNFkey1 = Reg.GetString(Registry.RootKey.LocalMachine, cREGfolder, "Key1", "")
        ' keysSet is applied with the stored key both here and after saving.
        keysSet(gCNFkey1)
        gUPDTnews = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "UpdateNews", 1) = 1
        gNEWversion = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "NewVersion", 0) = 1

        gCNFlastUpdt = Reg.GetString(Registry.RootKey.LocalMachine, cREGfolder, "LastUpdated", "")
        gCNFlastMsg = Reg.GetString(Registry.RootKey.LocalMachine, cREGfolder, "LastMsg")
        ' An empty stored value becomes "00".
        If gCNFlastMsg.Equals("") Then gCNFlastMsg = "00"

        ' Each start advances the counter and stores it at once. A stored 1 gives 2 and 2 gives 3;
        ' 3 gives 4, which is reset to 1. With no entry, the default 1 gives 2.
        gEXITpubl = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Exit", 1) + 1
        If gEXITpubl < 1 Or gEXITpubl > 3 Then gEXITpubl = 1
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Exit", gEXITpubl)

    End Sub
    Sub appSaveCnf()
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Diff", gCNFdiff)
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "MyTeam", gCNFmyTeam)
        ' IIf returns Object, so CInt is needed to store the flag as 1 or 0.
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "MapKeyb", CInt(IIf(gCNFmapKeyb, 1, 0)))
        Reg.SetString(Registry.RootKey.LocalMachine, cREGfolder, "Key1", gCNFkey1)
        keysSet(gCNFkey1)
        Reg.SetString(Registry.RootKey.LocalMachine, cREGfolder, "LastUpdated", gCNFlastUpdt)
        Reg.SetString(Registry.RootKey.LocalMachine, cREGfolder, "LastMsg", gCNFlastMsg)
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "Exit", gEXITpubl)

        ' Refreshes the menu's last-update text: the label, a line feed, then the saved value.
        gfMENU.lLASTupdated = gfMENU.lLBLupdated & vbLf & gCNFlastUpdt
    End Sub
    Sub teamShow(ByVal pTEAMid As Integer)
        Dim vTEAMid As Integer
        Dim vTEAM As frmTeam

        setWAITmode(True)

        vTEAMid = pTEAMid
        ' A negative id means the last shown team from the registry, falling back to 1. The chosen
        ' id is stored as LastTeam before the team form opens modally.
        If vTEAMid < 0 Then
            vTEAMid = Reg.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastTeam", pTEAMid)
            If vTEAMid < 0 Then vTEAMid = 1
        End If
        Reg.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "LastTeam", vTEAMid)


        vTEAM = New frmTeam
        vTEAM.init()
        vTEAM.ShowDialog()
    End Sub

    '-----------------------------------------------------------------
    ' Conversão, Manipulação e Comparação de Strings e Datas
    '-----------------------------------------------------------------
    Function cData(ByVal pDATA As String) As Date
        Try
            ' On a parse failure the result is never assigned, so Date.MinValue is returned.
            cData = CDate(pDATA)
        Catch e As Exception
        End Try
    End Function
    Function cNum(ByVal pVALOR As String) As Long
        Try
            ' Parsed as Double first so decimal text is accepted and then rounded: "12.7" gives 13
            ' where the culture uses a dot as the decimal separator. Any failure gives 0.
            cNum = CLng(CDbl(pVALOR))
        Catch e As Exception
            cNum = 0
        End Try
    End Function

    Public Function formatDate(ByVal pDATA As String, ByVal pFORMATO As String) As String
        Try
            ' Text that does not parse is returned unchanged rather than raising.
            Return formatDate(CDate(pDATA), pFORMATO)
        Catch e As Exception
            Return pDATA
        End Try
    End Function
    Public Function formatDate(ByVal pDATA As Date, ByVal pFORMATO As String) As String
        ' Zero padding is built by hand. Month names come from Translate.Meses indexed by month 1
        ' to 12, and "dd mmm" keeps the first three letters. An unknown format falls back to the
        ' "dd mmmm" output.
        Select Case pFORMATO
            Case "yyyy/mm/dd hh:mm"
                Return Format(pDATA.Year, "0000") & "/" & Format(pDATA.Month, "00") & "/" & Format(pDATA.Day, "00") _
                    & " " & Format(pDATA.Hour, "00") & ":" & Format(pDATA.Minute, "00")
            Case "yyyy/mm/dd"
                Return Format(pDATA.Year, "0000") & "/" & Format(pDATA.Month, "00") & "/" & Format(pDATA.Day, "00")
            Case "dd mmm"
                Return pDATA.Day & " " & Translate.Meses(pDATA.Month).Substring(0, 3)
            Case "dd mmmm"
                Return pDATA.Day & " " & Translate.Meses(pDATA.Month)
            Case "mmmm"
                Return Translate.Meses(pDATA.Month)
            Case Else
                Return pDATA.Day & " " & Translate.Meses(pDATA.Month)
        End Select

    End Function
    Public Function formatDateLocal(ByVal pDATA As String, ByVal pHORA As String) As String
        Return formatDateLocal(cData(pDATA & " " & pHORA))
    End Function
    Public Function formatDateLocal(ByVal pDATAeHORA As String) As String
        Return formatDateLocal(cData(pDATAeHORA))
    End Function
    Public Function formatDateLocal(ByVal pDATA As Date) As String
        ' Server times shift by gCNFdiff whole hours, so 17:00 with gCNFdiff 1 becomes 18:00,
        ' rolling into the next day past midnight. Unparsable text arrives here as Date.MinValue
        ' through cData.
        pDATA = DateAdd(DateInterval.Hour, gCNFdiff, pDATA)
        Return formatDate(pDATA, "yyyy/mm/dd hh:mm")
    End Function
    Public Function formatTime(ByVal pTIME As Date, ByVal pFORMATO As String) As String
    End Function
    Public Function formatLocalTime(ByVal pDATA As String, ByVal pTIME As String) As String
        ' Unlike formatDateLocal, a parse failure is not caught here and reaches the caller. The
        ' output is the day, month name, " - " and the short time.
        Dim vDATAhora As Date = CDate(pDATA & " " & pTIME)
        vDATAhora = vDATAhora.AddHours(gCNFdiff)
        Return vDATAhora.Day & " " & Translate.Meses(vDATAhora.Month) & " - " & vDATAhora.ToShortTimeString
    End Function

    '-----------------------------------------------------------------
    ' Manipulação de Ficheiros
    '-----------------------------------------------------------------
    Public Function fileRead(ByVal pFILEname As String) As String
        Try
            ' StreamReader without an explicit encoding honours a byte order mark and otherwise
            ' reads UTF-8.
            Dim vSR As New StreamReader(pFILEname)
            Dim vTEXT As String

            vTEXT = vSR.ReadToEnd
            vSR.Close()
            Return vTEXT
        Catch e As Exception
            Return "ERRO:" & e.Message
        End Try
    End Function
    Public Function fileReadEx(ByVal pFILEname As String, Optional ByVal pSEPARADOR As String = "|") As String()
        Dim vFILEctn As String = fileRead(pFILEname)
        ' A missing file becomes empty content, so the result is a one-element array holding an
        ' empty string.
        If vFILEctn.StartsWith("ERRO:") Then vFILEctn = ""

        stringClearLFCR(vFILEctn)
        ' One trailing separator is dropped, so "a|b|" gives two items, not three. Only the
        ' separator's first character is used for splitting.
        If vFILEctn.EndsWith(pSEPARADOR) Then vFILEctn = vFILEctn.Substring(0, vFILEctn.Length - 1)

        Return vFILEctn.Split(CChar(pSEPARADOR))

    End Function
    Public Sub fileWriteString(ByVal pFILEname As String, ByRef tCONTEUDO As String)

        ' Every failure is swallowed. If the delete succeeds and the open fails, no file is left
        ' and nothing is reported. The file is closed also when the write fails.
        Dim vFILE As FileStream = Nothing
        Try
            File.Delete(pFILEname)
            vFILE = File.Open(pFILEname, FileMode.Create, FileAccess.Write)
            Dim vSW As New StreamWriter(vFILE)

            vSW.Write(tCONTEUDO)
            vSW.Flush()
            vSW.Close()
        Catch e As Exception
        Finally
            If Not vFILE Is Nothing Then vFILE.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Removes every LF and CR and trims both ends; the cleaned text comes back through the ByRef
    ''' argument.
    ''' </summary>
    Public Function stringClearLFCR(ByRef pSTRING As String) As String
        While pSTRING.IndexOf(vbLf) >= 0
            pSTRING = Replace(pSTRING, vbLf, "")
        End While
        While pSTRING.IndexOf(vbCr) >= 0
            pSTRING = Replace(pSTRING, vbCr, "")
        End While
        pSTRING = pSTRING.Trim

    End Function
    '-----------------------------------------------------------------
    ' Manipulação de Imagens
    '-----------------------------------------------------------------
    Public Function getAppPath() As String
        ' The folder of the running executable, without a trailing separator.
        Return Trim(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location))

    End Function
    Public Function getImgPath() As String
        Return getAppPath()

    End Function
    Friend Function GetResIcon(ByVal name As String) As Icon
        Dim vASSEMBLY As Assembly = Assembly.GetExecutingAssembly()
        ' The resource name is the assembly name, a dot, the given name and ".ico"; GetResBitmap
        ' expects the name with its extension.
        Dim vSTREAM As Stream = vASSEMBLY.GetManifestResourceStream(vASSEMBLY.GetName().Name + "." + name + ".ico")
        Return New Icon(vSTREAM)
    End Function
    Friend Function GetResBitmap(ByVal pNOME As String) As Image
        Dim vASSEMBLY As Assembly = Assembly.GetExecutingAssembly()
        Dim vSTREAM As Stream = vASSEMBLY.GetManifestResourceStream(vASSEMBLY.GetName().Name + "." + pNOME)
        Return New Bitmap(vSTREAM)
    End Function
    Public Sub imageLoad(ByVal pFILEname As String)
        Dim vFILEname As String
        Try
            vFILEname = getImgPath() & "\" & pFILEname
        Finally
            ' The file from the application folder replaces the shared gIMAGEM.
            gIMAGEM = New Bitmap(vFILEname)
        End Try
    End Sub
    Public Function imageLoadFile(ByVal pFILEname As String) As Image
        Dim vFILEname As String = getImgPath() & "\" & pFILEname
        Return New Bitmap(File.OpenRead(vFILEname))
    End Function
    Public Sub imageLoadResource()
        Dim vSTREAM As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("MobileFootballEuro2008.MobileFootball.dat")
        ' The embedded resource is decoded as a bitmap into gIMAGEM; appInit calls this first.
        gIMAGEM = New Bitmap(vSTREAM)
    End Sub
    Public Function httpBitmap(ByVal pURL As String) As Image
        Dim myResponse As Net.WebResponse = Nothing
        Try
            Dim vBITMAP As Bitmap

            Dim myRequest As Net.WebRequest = Net.WebRequest.Create(pURL)
            myRequest.Method = "GET"
            ' GET with a 6-second timeout. Every failure returns Nothing, and the response is
            ' closed in all cases.
            myRequest.Timeout = 6000
            myResponse = myRequest.GetResponse()

            Dim reader As Stream = myResponse.GetResponseStream()
            vBITMAP = New Bitmap(reader)
            reader.Close()

            Return vBITMAP
        Catch ex As Net.WebException
            Return Nothing
        Catch e As Exception
            Return Nothing
        Finally
            If Not myResponse Is Nothing Then myResponse.Close()
        End Try
    End Function

    '-----------------------------------------------------------------
    ' Manipulação de URLs e Internet
    '-----------------------------------------------------------------
    Public Function httpRead(ByVal pURL As String, Optional ByVal tENCODING As String = "windows-1252") As String
        Dim vRESPONSE As Net.WebResponse = Nothing
        Try
            Dim vURI As New Uri(pURL)
            Dim vREQUEST As Net.WebRequest = Net.WebRequest.CreateDefault(vURI)
            Dim vREADER As StreamReader
            Dim vCARS(5120) As Char
            Dim vNUMBER As Integer
            Dim vRESULT As New Text.StringBuilder("")
            Dim vSTREAM As IO.Stream
            Dim vENC As Text.Encoding

            ' 100 000 ms, far longer than httpBitmap allows.
            vREQUEST.Timeout = 100000 '100 segundos
            vRESPONSE = vREQUEST.GetResponse
            vSTREAM = vRESPONSE.GetResponseStream

            ' Text is decoded with the given encoding, windows-1252 unless another is passed, in
            ' chunks of up to 5120 characters.
            vENC = Text.Encoding.GetEncoding(tENCODING)
            vREADER = New StreamReader(vSTREAM, vENC)

            vNUMBER = vREADER.Read(vCARS, 0, 5120)
            While vNUMBER > 0
                vRESULT.Append(New String(vCARS, 0, vNUMBER))
                vNUMBER = vREADER.Read(vCARS, 0, 5120)
                ' A cancel returns an empty string, not an "ERRO:" text, so callers can tell it
                ' apart from a failure.
                If gCANCEL Then Return ""
            End While

            vREADER.Close()
            vENC = Nothing
            vSTREAM.Close()

            Return vRESULT.ToString
        Catch e1 As Net.WebException
            Dim vERRmsg As String = e1.Message
            ' When the server answered with an HTTP error, its status description replaces the
            ' exception message.
            Dim vERRcode As Net.HttpWebResponse = CType(e1.Response, Net.HttpWebResponse)
            If Not vERRcode Is Nothing Then
                vERRmsg = vERRcode.StatusDescription
                vERRcode.Close()
            End If

            httpRead = "ERRO:" & vERRmsg
        Catch e As Exception
            httpRead = "ERRO:" & e.Message
        Finally
            ' The response, and with it its connection, is closed also after a cancel or an error.
            If Not vRESPONSE Is Nothing Then vRESPONSE.Close()
        End Try

    End Function

    '-----------------------------------------------------------------
    ' Manipulação de Janelas
    '-----------------------------------------------------------------
    Public Sub setWAITmode(Optional ByVal pWAIT As Boolean = True)

        ' The cursor is only changed when it differs. Messages are pumped afterwards so the change
        ' appears before long work blocks the UI thread.
        If pWAIT Then
            If Not Cursor.Current Is Cursors.WaitCursor Then
                Cursor.Current = Cursors.WaitCursor
            End If
        Else
            If Not Cursor.Current Is Cursors.Default Then
                Cursor.Current = Cursors.Default
            End If
        End If

        waitEvents()
    End Sub
    Sub waitEvents()
        Dim vCNT As Integer = 0


        ' Runs Application.DoEvents 11 times: vCNT climbs from 1 to 11 and the loop stops once it
        ' exceeds 10.
        Do
            Application.DoEvents()
            vCNT += 1
        Loop While vCNT <= 10

    End Sub
    Public Sub debugPrint(ByVal pTEXTO As String)
        ' Each entry is the tick count, a dash, the text and a line feed, appended to gDEBUG.
        gDEBUG += Now.Ticks & " - " & pTEXTO & vbLf
    End Sub
End Module

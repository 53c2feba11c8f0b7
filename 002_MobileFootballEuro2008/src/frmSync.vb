''' <summary>
''' Lets the user choose which data to refresh (news, match data files and pending mini-league
''' bets), then runs each chosen stage in turn on the form's own thread. While it runs, the form
''' shows a step bar, the looked-up location and rotating ads. syncStart drives the stages in a
''' fixed order, and each stage calls syncUpdate to move the bar and possibly advance the ad. Every
''' stage appends its outcome to lFILES, and syncEnd turns that string into rows of lstResult. The
''' right button only raises gCANCEL, which syncStart checks after the news and file stages, and
''' lLISTA tells the key handler which list the arrow keys move.
''' </summary>
Public Class frmSync

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Variáveis "

    ''' <summary>
    ''' Base address for the version list, the first-run request and every data file named in
    ''' cURLfiles.
    ''' </summary>
    Private Const cURLbase As String = "http://www.sync-server.example/backoffice/files/wm/"
    Private cURLpub As String = "http://www.sync-server.example/backoffice/publ/"
    ''' <summary>
    ''' Built when the form is created from cURLpub and gAPPid, so it holds the value gAPPid had at
    ''' that moment.
    ''' </summary>
    Private cURLads As String = cURLpub + "get" + gAPPid + ".html"
    Private Const cURLlocation As String = "http://www.sync-server.example/iplookup/iplookup.aspx"
    ''' <summary>
    ''' Parallel to cLOCfiles: entry i is fetched from cURLbase and saved under cLOCfiles(i), and
    ''' its version is field i of the versions list. Entry 0 is the version list itself, so the
    ''' download loop starts at 1, and file i is logged with label lLABELSsync(i + 4).
    ''' </summary>
    Private cURLfiles() As String = New String() {"versoes.html", "comp_gs.html", "stats2008_dat.html", "results_dat.html", _
                                                  "equipas_dat.html", "jogosAmg_dat.html", "jogosApr_dat.html", _
                                                  "equipas_inf.html", "lang_dat.html", "lang_pt.html", "lang_en.html", "lang_fr.html", _
                                                  "lang_de.html", "lang_it.html", "lang_sp.html", "ranking_dat.html", "estadios1_dat.html", "historia_dat.html", "historico_dat.html"}
    Private cLOCfiles() As String = New String() {"versoes", "comp.gs", "stats2008.dat", "results.dat", _
                                                  "equipas.dat", "jogosAmg.dat", "jogosApr.dat", _
                                                  "equipas.inf", "lang.dat", "lang.pt", "lang.en", "lang.fr", _
                                                  "lang.de", "lang.it", "lang.sp", "ranking.dat", "estadios1.dat", "historia.dat", "historico.dat"}


    Private lBRUSHred As New SolidBrush(Color.FromArgb(237, 41, 57))
    ''' <summary>
    ''' List the Up and Down keys move: lstSync while choosing, lstResult once results are shown.
    ''' </summary>
    Private lLISTA As Resco.Controls.AdvancedList = Nothing
    Private lTHREAD As System.Threading.Thread
    ''' <summary>
    ''' Current step drawn by the bar; steps run from 0 at the start to 25 for the hall of fame,
    ''' which is why lSYNCmax is 25 and the bar is full at the last step.
    ''' </summary>
    Private lSYNCcount As Integer = 0
    Private lSYNCmax As Integer = 25
    Private lPENblack As New Pen(Color.Black)
    Private lLOCpais As String
    Private lLOCcidade As String
    Private lFASE As Integer = 0
    Private lMENSAGEM As Integer = 0
    Private lFICHEIROS As Integer = 0
    ''' <summary>
    ''' Server and stored version lists split on ';': field 0 is the application version, field i
    ''' the version of data file i.
    ''' </summary>
    Private lVERSOESsite() As String
    Private lVERSOESlocl() As String
    Private lNOVAapp As Boolean = False
    Private lLABELS() As String
    Private lLABELSsync() As String
    Private lLISTAvazia As Boolean = True
    Private lSYNCING As Boolean = False
    ''' <summary>
    ''' Result log: each entry is '1' or '0' followed by a label and ended by '|'.
    ''' </summary>
    Private lFILES As String = ""

    'Advertising
    Dim lADs() As String
    ''' <summary>
    ''' Entries of lADs have the form 'seconds;description;image;url'; lADindex points at the one
    ''' shown.
    ''' </summary>
    Dim lADindex As Integer = 0
    Dim lADtempo As Integer
    Dim lADdesc As String
    Dim lADurl As String
    Dim lADimage As String
    Dim lADimg As Image
    ''' <summary>
    ''' Time, in ticks of Now, after which the current ad may be replaced.
    ''' </summary>
    Dim lADend As Long

#End Region

#Region " Initialization "

    ''' <summary>
    ''' Loads the labels and fills lstSync with three rows whose order syncStart relies on: 0 news,
    ''' 1 match files, 2 bets. Each row is built from 'value,label' split on ',', so column 0 holds
    ''' the tick value and a comma inside a label would spill into further columns. Only rows with
    ''' template 0 can be ticked by mouse.
    ''' </summary>
    Public Sub init()
        'Load Language
        loadTrans()

        Dim pCOUNT As Integer = 0

        With lstSync
            mAdvancedList.alsCreateSelTemplates(lstSync)
            .DataRows.Clear()

            Dim pROWstart As Integer
            Dim pROWtext As String
            ' News is offered only to subscribers; otherwise the row gets template 1 and an
            ' unticked value. Stored tick values default to 1.
            If News.Subscribed Then
                pROWstart = 0
                pROWtext = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Sync6", 1) & "," & lLABELS(6)
            Else
                pROWstart = 1
                pROWtext = "0," & lLABELS(6)
            End If
            .DataRows.Add(New Resco.Controls.Row(pROWstart, pROWstart + 2, pROWtext.Split(",")))
            pROWtext = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Sync7", 1) & "," & lLABELS(7)
            .DataRows.Add(New Resco.Controls.Row(0, 2, pROWtext.Split(",")))

            ' With no mini-league user the bets row is disabled; with one, it uses the stored
            ' 'Sync8' value only while bets wait to be sent, else 0.
            If gMINIliga.USERid = 0 Then
                pROWstart = 1
                pROWtext = "0," & lLABELS(8)
            Else
                pROWstart = 0
                If gMINIliga.AEnviar <> "" Then pCOUNT = Registry.GetInt(Registry.RootKey.LocalMachine, cREGfolder, "Sync8", 1)
                pROWtext = pCOUNT & "," & lLABELS(8)
            End If

            .DataRows.Add(New Resco.Controls.Row(pROWstart, pROWstart + 2, pROWtext.Split(",")))
        End With

        lLISTA = lstSync

        mAdvancedList.alsCreateSelTemplates(lstResult)
    End Sub

    ''' <summary>
    ''' Clears columns 2 to 5 and puts every row back on template 0, so rows disabled in init become
    ''' tickable again.
    ''' </summary>
    Public Sub reInit()
        Dim i As Integer

        With lstSync
            For i = 0 To .DataRows.Count - 1
                .DataRows(i).Item(2) = ""
                .DataRows(i).Item(3) = ""
                .DataRows(i).Item(4) = ""
                .DataRows(i).Item(5) = ""
                .DataRows(i).TemplateIndex = 0
                .DataRows(i).SelectedTemplateIndex = 1
            Next
        End With
    End Sub

    ''' <summary>
    ''' lLABELS is taken from the 'frmSync' set before 'frmSync2' is loaded into lLABELSsync, which
    ''' is indexed by step number; step 0 is blanked so the start shows no text.
    ''' </summary>
    Sub loadTrans()
        Translate.Translate("frmSync")
        lLABELS = Translate.labels
        Text = Translate.appName
        mnuBtn1.Text = Translate.labels(2)
        mnuBtn2.Text = Translate.labels(3)

        'syncing labels
        Translate.Translate("frmSync2")
        lLABELSsync = Translate.labels
        lLABELSsync(0) = ""
    End Sub

#End Region

#Region " Form "

    ''' <summary>
    ''' Enter and Space flip column 0 of the selected lstSync row without the template check the
    ''' mouse handler makes. The string values set here and the integers set on mouse-up both read
    ''' the same in syncStart, which compares ToString with '1'.
    ''' </summary>
    Private Sub frmSync_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp, lstSync.KeyUp, _
            lstResult.KeyUp, pnlTabs.KeyUp
        Select Case e.KeyCode
            Case Keys.Up
                mAdvancedList.alsMovePrev(lLISTA)
            Case Keys.Down
                mAdvancedList.alsMoveNext(lLISTA)
            Case Keys.Enter, Keys.Space
                With lstSync
                    'Execptions on start-up
                    If .SelectedRow Is Nothing Then Exit Sub
                    '-
                    .SelectedRow.Item(0) = IIf(.SelectedRow.Item(0).ToString = "0", "1", "0")
                End With
        End Select
    End Sub

    Private Sub frmSync_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawImage(gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 54, 0, 54, 66), 218, 184, 54, 66, GraphicsUnit.Pixel, gIMAGEMattr)
    End Sub

    Private Sub frmSync_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        pnlTabs.Width = Me.ClientRectangle.Width
        lstSync.Bounds = New Rectangle(0, 46, Me.ClientRectangle.Width, 70)
        lstResult.Bounds = New Rectangle(0, 46, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 46)
        pnlSyncing.Bounds = New Rectangle(0, pnlTabs.Height, Me.ClientRectangle.Width, 55)
        pnlLocation.Bounds = New Rectangle(0, pnlTabs.Height + 55, Me.ClientRectangle.Width, 40)
        pnlAdvert.Bounds = New Rectangle(0, pnlTabs.Height + 95, Me.ClientRectangle.Width, Me.ClientRectangle.Height - pnlTabs.Height - 95)
        pnlBarra.Width = Me.ClientRectangle.Width - 20

    End Sub

#End Region

#Region " Panels "

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        'Draw Menu Label
        e.Graphics.DrawString(lLABELS(1), gFONTmenu, gBRUSHwhite, 5, 3)
        e.Graphics.DrawImage(gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 54, 0, 54, 66), 218, 184, 54, 66, GraphicsUnit.Pixel, gIMAGEMattr)
    End Sub

    ''' <summary>
    ''' The filled width is the share of steps done: on a 220 pixel bar, 220 / 25 = 8.8 pixels per
    ''' step, so step 10 fills 88 pixels. The result is rounded when stored in the Integer.
    ''' </summary>
    Private Sub pnlBarra_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBarra.Paint
        If lSYNCcount > 0 Then
            Dim pWIDTH As Integer = (pnlBarra.Width / lSYNCmax) * lSYNCcount
            e.Graphics.FillRectangle(lBRUSHred, 0, 0, pWIDTH, pnlBarra.Height - 1)
        End If
        e.Graphics.DrawRectangle(lPENblack, 0, 0, pnlBarra.Width - 1, pnlBarra.Height - 1)
    End Sub

    Private Sub lstSync_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSync.MouseUp
        Dim pVALUE As Integer
        With lstSync
            'Execptions on start-up
            If .SelectedRow Is Nothing Then .SelectedRow = .DataRows(0)

            ' A tick changes only when the press lands in the leftmost 20 pixels of a template 0
            ' row.
            If e.X < 20 And .SelectedRow.TemplateIndex = 0 Then
                pVALUE = IIf(.SelectedRow.Item(0).ToString = "0", 1, 0)
                .SelectedRow.Item(0) = pVALUE
            End If
        End With
    End Sub

    Private Sub lstSync_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lstSync.Paint, lstResult.Paint, pnlSyncing.Paint
        ' Shifted up by lstSync.Top, 46 after a resize, so the lower part of the corner image is
        ' drawn inside controls that start at that height.
        e.Graphics.DrawImage(gIMAGEM, New Rectangle(Me.ClientRectangle.Width - 54, -lstSync.Top, 54, 66), 218, 184, 54, 66, GraphicsUnit.Pixel, gIMAGEMattr)
    End Sub

    Private Sub pnlLocation_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLocation.Paint
        e.Graphics.DrawString(lLABELS(9), gFONTsmall, gBRUSHblack, 8, 4)
        ' Country and city come from syncLocation; before a lookup succeeds only ' - ' is drawn.
        e.Graphics.DrawString(lLOCpais & " - " & lLOCcidade, gFONTsmallb, gBRUSHblack, 8, 18)
    End Sub

#End Region

#Region " Buttons "
    ''' <summary>
    ''' The button's meaning follows what is visible. From the results it returns to the choice
    ''' list, and from the choice list it starts syncing. While syncing, with neither list visible,
    ''' it opens the current ad's address in Internet Explorer. DoEvents lets the panels change
    ''' before the list takes focus.
    ''' </summary>
    Private Sub mnuBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        Select Case True
            Case lstResult.Visible
                lstSync.Visible = True
                lstResult.Visible = False
                pnlSyncing.Visible = False
                pnlLocation.Visible = False
                pnlAdvert.Visible = False

                Application.DoEvents()

                lstSync.Focus()
                lLISTA = lstSync

            Case lstSync.Visible
                syncStart()

            Case Else
                winAPI.StartEXE("iexplore.exe", lADurl)

        End Select
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        If lSYNCING Then
            gCANCEL = True
        Else
            Me.Close()
        End If
    End Sub
#End Region

#Region " Sync "

    ''' <summary>
    ''' Runs the stages in a fixed order: location and ads, news, match files, bets. Once begun,
    ''' location and bets run to their end, since gCANCEL is read only after news and files. The
    ''' last-update time is saved only when no cancel stopped the run.
    ''' </summary>
    Private Sub syncStart()
        'Init
        gCANCEL = False
        lSYNCING = True

        'Panels
        mnuBtn1.Text = lLABELS(4)
        mnuBtn2.Text = lLABELS(5)
        lstSync.Visible = False
        pnlSyncing.Visible = True
        pnlLocation.Visible = True
        pnlAdvert.Visible = True

        'Syncing Begin
        syncUpdate(0)

        gUPDTnews = lstSync.DataRows(0).Item(0).ToString = "1"
        gUPDTjogos = lstSync.DataRows(1).Item(0).ToString = "1"
        Dim pUPDTaposta As Boolean = lstSync.DataRows(2).Item(0).ToString = "1"

        lFILES = ""
        syncLocation()

        If gUPDTnews Then
            syncNews()
        End If

        If gCANCEL Then
            syncStop()
            Exit Sub
        End If

        If gUPDTjogos Then
            syncFiles()
        End If

        If gCANCEL Then
            syncStop()
            Exit Sub
        End If

        If pUPDTaposta Then
            syncApostas()
        End If

        'Termina
        gCNFlastUpdt = formatDate(Now, "yyyy/mm/dd hh:mm")
        appSaveCnf()

        syncEnd()

    End Sub

    Private Sub syncStop()
        ' Logs the cancel message, then shows the results as at a normal end.
        lFILES = lFILES & lLABELSsync(19) & "|"
        syncEnd()
    End Sub

    ''' <summary>
    ''' Each '|' entry longer than two characters becomes a row, with its first character in column
    ''' 0 and the rest in column 1. '1News|0Games|' gives two rows, and the trailing empty piece is
    ''' skipped. Clearing gCANCEL and lSYNCING at the end lets a new run start.
    ''' </summary>
    Private Sub syncEnd()
        Dim pFILES As String() = lFILES.Split("|")

        'Displays Results
        With lstResult
            Dim i As Integer
            .DataRows.Clear()
            For i = 0 To pFILES.Length - 1
                If pFILES(i).Length > 2 Then
                    .DataRows.Add(New Resco.Controls.Row(0, 1, New String() {pFILES(i).Substring(0, 1), pFILES(i).Substring(1)}))
                End If
            Next
        End With

        'Wrap Up
        lLISTA = lstResult
        pnlSyncing.Visible = False
        pnlAdvert.Visible = False
        pnlLocation.Visible = False
        lstResult.Visible = True

        mnuBtn1.Text = lLABELS(2)
        mnuBtn2.Text = lLABELS(3)

        gfMENU.loadListResm()

        gCANCEL = False
        lSYNCING = False
    End Sub

    ''' <summary>
    ''' Runs first so ads exist before later steps rotate them. The location reply is split on ';',
    ''' and fields 1 and 3 are taken as country and city.
    ''' </summary>
    Private Sub syncLocation()
        'init
        syncUpdate(1)
        Dim pVALUES() As String

        'Envia Dados Aparelho
        If gFIRSTtime Then
            ' gFIRSTtime is cleared either way, but the registry 'FirstTime' value becomes 0 only
            ' when the reply does not begin with 'ERRO'.
            gFIRSTtime = False
            Dim pURL As String = cURLbase & "users" & gAPPid & ".html"
            Dim pFILE As String = httpRead(pURL, "windows-1252")
            If Not pFILE.StartsWith("ERRO") Then
                Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "FirstTime", 0)
            End If
        End If

        'Busca Info Local
        Dim pLOCATION As String = httpRead(cURLlocation, "windows-1252")
        pVALUES = pLOCATION.Split(";")

        If pVALUES.Length > 1 Then
            lLOCpais = pVALUES(1)
            lLOCcidade = pVALUES(3)
            pnlLocation.Refresh()
            waitEvents()
        End If

        'Busca Ads
        lADs = httpRead(cURLads, "windows-1252").Split("|")
        ' A reply that is one piece starting with 'ERRO' falls back to the cached ads.dat; the
        ' list in use is then written back to that cache.
        If lADs.Length = 1 AndAlso lADs(0).StartsWith("ERRO") Then
            lADs = fileReadEx(gAPPdata & "ads.dat", "|")
        End If
        fileWriteString(gAPPdata & "ads.dat", String.Join("|", lADs))

        'ADs Starup
        Dim pTIME As Date = Now
        Randomize(pTIME.Millisecond)
        ' Random first ad: Int(Rnd() * count) lies between 0 and count - 1. With 4 ads and Rnd 0.6
        ' it is Int(2.4) = 2.
        lADindex = CInt(Int(Rnd() * lADs.Length))
        AdvertUpdate()

    End Sub

    Private Sub syncNews()
        ' Step 3 and the menu's news reload happen only when the feed is read; either way one log
        ' entry is added.
        syncUpdate(2)

        If News.readFEED() Then
            syncUpdate(3)
            gfMENU.loadListNews()
            lFILES = lFILES & "1" & lLABELS(11) & "|"
        Else
            lFILES = lFILES & "0" & lLABELS(12) & "|"
        End If
    End Sub

    ''' <summary>
    ''' Compares the server's version list with the one stored under 'syncVers' and downloads each
    ''' file whose server version is higher. On Error Resume Next skips a failing statement instead
    ''' of ending the sync. An identical list returns at once with no log entry. The rebuilt list,
    ''' holding the stored version for a failed file, is saved at the end, so that file is tried
    ''' again next time.
    ''' </summary>
    Private Sub syncFiles()
        'init
        On Error Resume Next
        Dim i As Integer
        syncUpdate(4)

        Dim pURL As String = cURLbase & "versoes.html"
        Dim pFILE As String = httpRead(pURL, "windows-1252")
        Dim pNEWfiles As String
        Dim pOLDfiles As String = Registry.GetString(Registry.RootKey.LocalMachine, _
                cREGfolder, "syncVers", "001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;001;|")

        ' A version list that cannot be read is reported and changes nothing.
        If pFILE.StartsWith("ERRO") Then lFILES = lFILES & "0" & lLABELS(7) & "|" : Exit Sub
        If pFILE = pOLDfiles Then
            Exit Sub
        End If

        lVERSOESsite = pFILE.Split(";")
        lVERSOESlocl = pOLDfiles.Split(";")

        'Update Local
        lNOVAapp = False
        ' A higher application version raises the new-version flags in memory and in the registry,
        ' and the data files are still processed.
        If lVERSOESsite(0) > cAPPvers Then
            lNOVAapp = True
            gNEWversion = True
            Registry.SetInt(Registry.RootKey.LocalMachine, cREGfolder, "NewVersion", 1)
        End If
        pNEWfiles = lVERSOESsite(0) & ";"

        'Processa Tudo
        Dim pREADlang As Boolean = False
        Dim pCOUNTfiles As Integer = 0

        '-
        For i = 1 To cURLfiles.Length - 1
            ' The loop stops at the shortest of the file table, the server list and the stored
            ' list.
            If i >= lVERSOESsite.Length Or i >= lVERSOESlocl.Length Then Exit For

            ' Versions compare as strings, so zero-padded values order correctly: '010' > '009',
            ' while unpadded '10' would sort below '9'.
            If lVERSOESsite(i) <= lVERSOESlocl(i) Then
                pNEWfiles = pNEWfiles & lVERSOESsite(i) & ";"
            Else
                ' The bar moves one step for each file whose server version is higher, counting on
                ' from step 4.
                syncUpdate()
                'Ficheiro não existe
                pFILE = httpRead(cURLbase & cURLfiles(i), "windows-1252")
                ' An empty or 'ERRO' reply keeps the stored version and logs the file as failed,
                ' without raising pCOUNTfiles.
                If pFILE.Equals("") Or pFILE.StartsWith("ERRO") Then
                    pNEWfiles = pNEWfiles & lVERSOESlocl(i) & ";"
                    lFILES = lFILES & "0" & lLABELSsync(i + 4) & "|"
                    ' The files left are not fetched and keep their local versions.
                    lVERSOESsite = lVERSOESlocl
                    Continue For
                Else
                    pNEWfiles = pNEWfiles & lVERSOESsite(i) & ";"
                End If

                lFILES = lFILES & "1" & lLABELSsync(i + 4) & "|"

                'Processa Ficheiro
                fileWriteString(getAppPath() & "\data\" & cLOCfiles(i), pFILE)
                ' Cases are tried in order, so 'lang.dat' stops at its empty case; only the file
                ' named by Translate.langGetFile reloads the translations.
                Select Case cLOCfiles(i)
                    Case "comp.gs"
                        gLIGA.main()            'LIGHT!!!

                    Case "stats2008.dat"
                        gLIGA.Stats2008 = Nothing           'LIGHT!!!

                    Case "equipas.dat", "equipas.inf", "results.dat"
                        ' Team and result files only set a flag, so gLIGA.loadEquipas runs once
                        ' after the loop however many of them changed.
                        pREADlang = True

                    Case "jogosAmg.dat"
                        gLIGA.JogosAmg = Nothing			'LIGHT!!!

                    Case "jogosApr.dat"
                        gLIGA.JogosApr = Nothing			'LIGHT!!!

                    Case "ranking.dat"
                        gLIGA.Ranking = Nothing             'LIGHT!!!

                    Case "historia.dat"
                        gLIGA.Historia = Nothing            'LIGHT!!!

                    Case "historico.dat"
                        gLIGA.Historico = Nothing           'LIGHT!!!

                    Case "estadios1.dat"
                        gLIGA.Estadios = Nothing            'LIGHT!!!

                    Case "lang.dat"

                    Case Translate.langGetFile.ToLower()
                        Translate.Load()

                End Select

                pCOUNTfiles += 1

            End If
        Next

        'Force Language ReadMode
        If pREADlang Then
            gLIGA.loadEquipas()
        End If

        'Display files in Log
        If pCOUNTfiles = 0 Then
            lFILES = lFILES & "0" & lLABELS(7) & "|"
        End If

        'Update Registry with versions
        Registry.SetString(Registry.RootKey.LocalMachine, cREGfolder, "syncVers", pNEWfiles)

    End Sub

    ''' <summary>
    ''' Step 23 sends pending bets; steps 24 and 25 then fetch friends' bets and the hall of fame
    ''' whether or not the sending worked.
    ''' </summary>
    Private Sub syncApostas()
        'init
        Dim i As Integer
        syncUpdate(23)

        'load user info
        If gMINIliga.Golos Is Nothing Then gMINIliga.Load()

        'send results
        If gMINIliga.AEnviar <> "" Then
            ' AEnviar lists pending game indexes split on ';'. A game's two scores sit side by
            ' side in Golos, so index 5 sends Golos(10) and Golos(11). Each sent game's ';index;'
            ' text is removed, and an empty list afterwards logs success.
            Dim pJOGOS() As String = gMINIliga.AEnviar.Split(";")
            Dim pINDEX As Integer
            For i = 0 To pJOGOS.Length - 1
                If pJOGOS(i) <> "" Then
                    pINDEX = cNum(pJOGOS(i))

                    If gMINIliga.sendAposta(pINDEX, gMINIliga.Golos(pINDEX * 2), gMINIliga.Golos(pINDEX * 2 + 1)) Then
                        gMINIliga.AEnviar = gMINIliga.AEnviar.Replace(";" & pJOGOS(i) & ";", "")
                    End If
                End If
            Next

            If gMINIliga.AEnviar = "" Then
                lFILES = lFILES & "1" & lLABELSsync(23) & "|"
            Else
                lFILES = lFILES & "0" & lLABELSsync(23) & "|"
            End If

            ' Saved after every attempt so that the shortened pending list persists.
            gMINIliga.Changed = True
            gMINIliga.SaveChanges()
        End If

        'load user amigos
        syncUpdate(24)
        gMINIliga.getListaApostas()

        'load hall of fame
        syncUpdate(25)
        gMINIliga.getHallOfFame()

    End Sub

#End Region

#Region " Sync Update "
    Private Sub syncUpdate()
        syncUpdate(lSYNCcount + 1)
    End Sub

    ''' <summary>
    ''' pPASSO must be a valid index into lLABELSsync. Ads rotate only once syncLocation has loaded
    ''' lADs, so steps 0 and 1 never change the ad.
    ''' </summary>
    Private Sub syncUpdate(ByVal pPASSO As Integer)
        'Update Counter
        lSYNCcount = pPASSO

        'Update Label
        lblBarra.Text = lLABELSsync(pPASSO)
        pnlBarra.Invalidate()

        waitEvents()

        'Update Advert
        If Not lADs Is Nothing Then advertNext()

    End Sub

#End Region

#Region " Advert "

    ''' <summary>
    ''' Keeps the current ad until lADend has passed, then moves to the next index; AdvertUpdate
    ''' wraps it.
    ''' </summary>
    Private Sub advertNext()

        If lADend > Now.Ticks Then
            Exit Sub
        End If

        lADindex += 1

        AdvertUpdate()

    End Sub

    ''' <summary>
    ''' Calls itself to wrap past the end to 0 or to skip entries shorter than five characters. The
    ''' Array.Exists check ensures an entry it can stop at, so the recursion ends.
    ''' </summary>
    Private Sub AdvertUpdate()
        Dim pADvalues() As String

        ' Entries shorter than five characters are skipped; a list of none else shows no ad.
        If Not Array.Exists(lADs, Function(pAD) pAD.Length >= 5) Then
            Exit Sub
        Else
            If lADindex >= lADs.Length Then
                lADindex = 0
                AdvertUpdate()
                Exit Sub
            End If

            If lADs(lADindex).Length < 5 Then
                lADindex += 1
                AdvertUpdate()
                Exit Sub
            End If
        End If

        pADvalues = lADs(lADindex).Split(";")
        lADtempo = cNum(pADvalues(0))
        lADdesc = pADvalues(1)
        lADimage = pADvalues(2)
        lADurl = pADvalues(3)

        On Error Resume Next
        If Not lADimg Is Nothing Then lADimg.Dispose() : lADimg = Nothing
        ' A copy in the local ads folder is preferred, and otherwise the image is downloaded from
        ' cURLpub; the old image was disposed first.
        If System.IO.File.Exists(gAPPads & lADimage) Then
            lADimg = New Bitmap(gAPPads & lADimage)
        Else
            lADimg = httpBitmap(cURLpub & lADimage)
        End If

        pnlAdvert.Refresh()

        ' The end time is set after the ad is shown: 5 seconds gives 5 * 1000 * 10,000 =
        ' 50,000,000 ticks ahead.
        waitEvents()

        ' The display time is in seconds, and a tick is 100 ns.
        lADend = Now.Ticks + (lADtempo * 1000 * TimeSpan.TicksPerMillisecond)

    End Sub

    Private Sub pnlAdvert_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlAdvert.Paint
        If Not lADimg Is Nothing Then
            e.Graphics.DrawImage(lADimg, 0, 0)
            If lADurl <> "" Then
                ' The link text sits two pixels below the image, so its position follows the image
                ' height.
                e.Graphics.DrawString("[Ad] " & lADurl, gFONTsmall, gBRUSHblack, 8, lADimg.Height + 2)
            End If
        End If
    End Sub

    Private Sub pnlAdvert_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlAdvert.MouseDown
        If lADurl <> "" Then
            winAPI.StartEXE("iexplore.exe", lADurl)
        End If
    End Sub
#End Region

End Class

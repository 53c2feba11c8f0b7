' Shows one stadium at a time: a title strip with its city and name, a photo, an info list and the
' matches played there, plus a slide-in list of all stadiums for picking another. init sets up
' list templates once, then loadEstadios fills the stadium list and reads the last viewed id from
' the registry. loadEstadio is the single entry point for switching stadium: it syncs the list
' selection, then loadInfo and loadJogos rebuild alsStats in that order, and it saves the id back
' to the registry. The arrow keys, the arrow panel and the picker all end in loadEstadio, and
' scrolling alsStats resizes the photo so it moves with the list.
Imports Resco.Controls

Public Class frmStadiums

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

#Region "Estadios"
    ''' <summary>
    ''' Current stadium object, rebuilt by loadEstadio; pnlFoto_Paint reads its ID to pick the
    ''' photo.
    ''' </summary>
    Public lESTADIO As clEstadio
    ''' <summary>
    ''' Zero-based id of the shown stadium; -1 means none is loaded yet, so loadEstadio's early exit
    ''' can't fire.
    ''' </summary>
    Public lESTADIOid As Integer = 0

    ''' <summary>
    ''' Offset returned when the selected templates are created; a row with normal template n uses n
    ''' plus this offset when selected.
    ''' </summary>
    Private lTEMPLATEsel As Integer

    ''' <summary>
    ''' Arrow panel state used as the sprite frame: 0 none pressed, 1 left pressed, 2 right pressed.
    ''' </summary>
    Private lSETAS As Integer = 0
    Private lSETASdown As Boolean = False

    Private lBUTTON As Integer = -1
    Private lBUTTONdown As Boolean = False

    ''' <summary>
    ''' Translated strings for this form: 1 to 3 are menu captions, 4 to 7 the info row captions.
    ''' </summary>
    Private lLABELS() As String
    Private lBRUSHazul As New SolidBrush(Color.FromArgb(154, 181, 219))
    Private lLABELtop As String
    Private lLABELsub As String

#End Region

#Region "Basic"
    ''' <summary>
    ''' Must run once before the form is used: template setup is done here, and loadEstadio depends
    ''' on lLABELS and lTEMPLATEsel being set.
    ''' </summary>
    Public Sub init()

        loadTrans()

        '---------------- a lista dos planteis -------------------
        Dim lROW() As String

        With alsEstadios
            '-> Redimensionar a template inicial
            Dim lROWtemp As RowTemplate = .Templates(0).Clone
            ' The clone gets a new name, so it is added alongside template 0 rather than replacing
            ' it.
            lROWtemp.Name &= "Sel"
            lROWtemp.BackColor = Color.FromArgb(237, 41, 57)
            lROWtemp.ForeColor = Color.White
            .Templates.Add(lROWtemp)

            '-> Adicionar uma linha extra
            lROW = New String() {""}
            ' A placeholder row; loadEstadios clears the rows before filling them.
            .DataRows.Add(New Row(0, 0, lROW))
        End With

        '---------------- a inicializacao do grid ----------------------
        '-- selected item
        With alsStats
            '-- inicializar imagens
            CType(.Templates(5).CellTemplates.Item(1), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(5).CellTemplates.Item(2), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(6).CellTemplates.Item(5), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(6).CellTemplates.Item(6), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand

            '-- substituir templates
            Dim ltemp As RowTemplate

            '-- template da vitoria
            ltemp = .Templates(6).Clone
            ' Same layout as template 6 but with the first team's cells in bold.
            ltemp.Name &= "Vitoria"
            CType(ltemp.CellTemplates.Item(0), TextCell).TextFont = New Font("Tahoma", 8.25!, FontStyle.Bold)
            CType(ltemp.CellTemplates.Item(1), TextCell).TextFont = New Font("Tahoma", 8.25!, FontStyle.Bold)
            .Templates.Add(ltemp)

            '-- template da derrota
            ltemp = .Templates(6).Clone
            ' Same layout as template 6 but with the second team's cells in bold.
            ltemp.Name &= "Derrota"
            CType(ltemp.CellTemplates.Item(3), TextCell).TextFont = New Font("Tahoma", 8.25!, FontStyle.Bold)
            CType(ltemp.CellTemplates.Item(4), TextCell).TextFont = New Font("Tahoma", 8.25!, FontStyle.Bold)
            .Templates.Add(ltemp)

            '-> adicionar a linha selecionada
            lROW = New String() {""}
            ' Placeholder row; loadInfo clears the rows again.
            .DataRows.Add(New Row(0, 0, lROW))

            '-> criar templates selecionados
            lTEMPLATEsel = mAdvancedList.alsCreateSelTemplates(alsStats)

            '-> inicializar o futuro e passado Selected Templates
            .Templates("FuturoSel").CellTemplates(4).BackColor = Color.FromArgb(207, 43, 55)
            ' Only the "FuturoSel" template gets these colours, so the change shows only on a
            ' selected row that uses it.
            .Templates("FuturoSel").CellTemplates(4).ForeColor = Color.White
            .Templates("FuturoSel").CellTemplates(5).ForeColor = Color.White
            .Templates("FuturoSel").CellTemplates(6).ForeColor = Color.White

        End With


        '---------------- a carga dos dados ----------------------
        '-- estadios
        loadEstadios()

        '-- estadio 
        Dim lESTADIOidNOW As Integer = lESTADIOid
        ' loadEstadios has just put the registry value in lESTADIOid; resetting it to -1 stops
        ' loadEstadio from seeing an unchanged id and skipping the load.
        lESTADIOid = -1
        loadEstadio(lESTADIOidNOW)

        '-------------------------------------------------
    End Sub
    Public Sub loadTrans()

        ' The window caption is the app name; the stadium itself is drawn in pnlTabs.
        Me.Text = Translate.appName

        '-- carregar as strings standards
        Translate.Translate("frmStadiums")

        lLABELS = Translate.labels
        mnuBtn1.Text = lLABELS(1)
        mnuBtn2.Text = lLABELS(2)
    End Sub
    ''' <summary>
    ''' Fills the stadium picker from Translate.Cidades and selects the row for the last viewed
    ''' stadium.
    ''' </summary>
    Public Sub loadEstadios()
        Dim ip As Integer = 0
        Dim lSTRING As String()

        With Me.alsEstadios
            .SuspendRedraw()
            .BeginInit()

            '-- template defaut
            .TemplateIndex = 0

            '-- limpar
            .DataRows.Clear()

            '-- carregar estadios
            For ip = 0 To Translate.Cidades.Length - 1
                ' Empty city names get no row, so the rows can run shorter than Translate.Cidades.
                If Translate.Cidades(ip) <> "" Then
                    ' Column 0 holds the one-based id as text, e.g. the city at index 2 gets "3";
                    ' every later lookup subtracts 1.
                    lSTRING = New String() {CStr(ip + 1), Translate.Cidades(ip)}
                    .DataRows.Add(New Row(0, 1, lSTRING))
                End If
            Next


            '----- ler o ultimo estadio visto -------------------------------------------
            lESTADIOid = Registry.GetInt(Registry.RootKey.LocalMachine, _
                                    cREGfolder, "LastEstadio", 0)

            '-- posicionar a lista
            .SelectedRow = .DataRows(lESTADIOid)
            ' The selected row is set just before this, but the list is scrolled to its top.
            .EnsureVisible(0)

            .EndInit()
            .ResumeRedraw()
        End With

        '-- carregar os imagens dos estadios
        modApp.gLIGA.loadEstadiosImgs()
    End Sub
#End Region

#Region "Estadios Move"
    ''' <summary>
    ''' Toggles the picker overlay; the Enter or Space key reaches here only while the overlay is
    ''' hidden, so from there it always opens.
    ''' </summary>
    Public Sub changeStateEstadios()
        If pnlEstadios.Visible Then
            closeEstadios()
        Else
            openEstadios()
        End If
    End Sub
    ''' <summary>
    ''' Shows the picker over the stats and turns the first menu button into the pick action.
    ''' </summary>
    Public Sub openEstadios()

        '-> Alterar o menu
        mnuBtn1.Text = lLABELS(1)

        '-> overlay a tabela dos jogadores
        pnlEstadios.Visible = True

        '-> Processar os mensagens
        waitEvents()
        ' waitEvents runs first so the panel is painted before it takes focus.
        pnlEstadios.Focus()
    End Sub
    ''' <summary>
    ''' Hides the picker and sets the first menu button back to its open-picker caption.
    ''' </summary>
    Public Sub closeEstadios()

        '-> Alterar o menu
        mnuBtn1.Text = lLABELS(3)

        pnlEstadios.Visible = False
    End Sub
#End Region

#Region "Estadio"
    ''' <summary>
    ''' Makes pESTADIOid the shown stadium: it rebuilds the titles and both data sets, syncs the
    ''' picker selection and saves the id to the registry.
    ''' </summary>
    Public Sub loadEstadio(ByVal pESTADIOid As Integer)

        ' Asking for the stadium already shown does nothing; -1 is never skipped, so init can
        ' force the first load.
        If lESTADIOid = pESTADIOid And lESTADIOid <> -1 Then Exit Sub

        '-> Obter ID do estadio
        lESTADIOid = pESTADIOid

        '-- verificar o estadio
        If lESTADIOid < 0 Or lESTADIOid > 7 Then lESTADIOid = 0

        ' Any id outside 0 to 7 falls back to 0, e.g. 9 or -1 gives stadium 0.
        lESTADIO = New clEstadio(lESTADIOid)

        '-- title
        lLABELtop = lESTADIO.Cidade

        '-- subtitle
        lLABELsub = lESTADIO.Nome

        '-----------------------------------------------------
        With alsEstadios
            Dim lNEW As Boolean = False

            If .SelectedRow Is Nothing Then
                lNEW = True
            ' The picker stores one-based ids, so stadium 4 matches a row whose column 0 is 5.
            ElseIf .SelectedRow(0) <> lESTADIOid + 1 Then
                lNEW = True
            End If

            ' Searches rows by id, not by position, because skipped blank cities shift positions.
            If lNEW Then
                Dim ip As Integer
                For ip = 0 To .DataRows.Count - 1
                    If .DataRows(ip)(0) = lESTADIOid + 1 Then
                        .SelectedRow = .DataRows(ip)
                        Exit For
                    End If
                Next
            End If
        End With

        '-- carregar dados
        loadInfo()
        ' loadInfo clears alsStats and loadJogos only appends, so this order must stay.
        loadJogos()

        '-- redraw tab
        pnlTabs.Invalidate()


        '----- set last selection to registry ------------------------------------------
        Registry.SetInt(Registry.RootKey.LocalMachine, _
                                cREGfolder, "LastEstadio", lESTADIO.ID)
        '---------------------------------------------------------------------

    End Sub
    ''' <summary>
    ''' Replaces alsStats' rows with four caption and value rows for name, team, capacity and match
    ''' count.
    ''' </summary>
    Private Sub loadInfo()
        Dim lINFOwords As String
        lINFOwords = ";" + lESTADIO.Nome + ";"
        lINFOwords &= lESTADIO.Equipa + ";"
        lINFOwords &= lESTADIO.Capacidade + ";"
        lINFOwords &= CStr(lESTADIO.Jogos) + vbLf + " ;"
        ' The string begins with ";", so after the split element 0 is empty and elements 1 to 4
        ' are the values used below.
        Dim lINFO As String() = lINFOwords.Split(CType(";", Char))


        Dim ip As Integer
        Dim lROW As Resco.Controls.Row
        Dim lSTRING As String()

        With alsStats
            .SuspendRedraw()
            .BeginInit()

            '-- template defaut
            .TemplateIndex = 1

            '-- limpar
            .DataRows.Clear()

            For ip = 1 To 4
                lSTRING = New String() {lLABELS(ip + 3), lINFO(ip)}
                ' Uses template 2, and that template plus lTEMPLATEsel when selected.
                lROW = New Resco.Controls.Row(2, lTEMPLATEsel + 2, lSTRING)

                .DataRows.Add(lROW)
            Next

            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()
        End With

        '-------------------------------------
        '-> Ajustar a foto, para o espaco existente
        If Me.ClientRectangle.Height < 214 Then
            ' Shorter windows shrink the photo to the space below the 38-pixel title strip; e.g.
            ' client height 200 gives a 162-pixel photo, and 214 or more gives the full 180.
            pnlFoto.Bounds = New Rectangle(0, 38, 122, Me.ClientRectangle.Height - 38)
        Else
            pnlFoto.Bounds = New Rectangle(0, 38, 122, 180)
        End If
        pnlFoto.Visible = True
        pnlFoto.Invalidate()

    End Sub
    ''' <summary>
    ''' Appends the matches at the current stadium to alsStats, sorted, with a blank spacer row
    ''' before them.
    ''' </summary>
    Private Sub loadJogos()

        Dim ip As Integer
        Dim lSTATUS As Boolean

        Dim lJOGOS() As String = gLIGA.JogosAll

        ip = 0
        lSTATUS = False

        With alsStats
            .SuspendRedraw()
            .BeginInit()

            '-> a linha espaco -----------------------------------
            Dim lROW As Resco.Controls.Row

            '-- a linha branco
            lROW = New Resco.Controls.Row(4, lTEMPLATEsel + 4, New String() {""})
            .DataRows.Add(lROW)

            .HeaderRow.TemplateIndex = 0

            '---- processar s jogos -----------------------------------
            Dim lATUAL As String = ""
            Dim lTEMPLATEult As Integer

            '--------------------------------------------------------------------
            Dim lORDER As String = ""
            Dim lSTRINGS() As String

            For ip = 0 To lJOGOS.Length - 1
                ' Each match string keeps the stadium id in characters 19 to 20 and a 16-character
                ' sort key in characters 2 to 17.
                If lJOGOS(ip) <> "" Then
                    '-- se for o estadio selecionado -> carregar
                    lSTATUS = (lESTADIO.ID = CInt(lJOGOS(ip).Substring(19, 2)))
                    If lSTATUS Then
                        ' The match's array index is appended to its key, so sorting the keys also
                        ' carries each match's position in lJOGOS.
                        lORDER &= lJOGOS(ip).Substring(2, 16) & CStr(ip) & ";"
                    End If
                End If
            Next

            '== criar uma matrix de jogosid por ordem
            '== ordenar
            lSTRINGS = lORDER.Split(CType(";", Char))
            ' The split leaves an empty last element after the final ";"; the loop below skips it.
            Array.Sort(lSTRINGS)
            Dim lJOGOid As Integer = 0

            For ip = 0 To lSTRINGS.Length - 1
                If lSTRINGS(ip) <> "" Then
                    '== carregar o id do jogo
                    '== processar

                    lJOGOid = CInt(lSTRINGS(ip).Substring(16))

                    gJOGO.Load(lJOGOS(lJOGOid), ",")

                    ' A blank spacer row goes in wherever a match with template 1 follows one with
                    ' a template above 1; lTEMPLATEult starts at 0, so the first match never gets
                    ' one.
                    If gJOGO.Template = 1 And lTEMPLATEult > 1 Then
                        lROW = New Resco.Controls.Row(4, lTEMPLATEsel + 4, New String() {""})
                        .DataRows.Add(lROW)
                    End If

                    lATUAL = gJOGO.GrupoEx
                    ' The match template maps to list template plus 4, and the same value plus
                    ' lTEMPLATEsel when selected; the cell order must match those templates'
                    ' columns.
                    lROW = New Resco.Controls.Row(gJOGO.Template + 4, gJOGO.Template + lTEMPLATEsel + 4, _
                                                    New String() {gJOGO.Equipa1, gJOGO.Golos1, gJOGO.Golos2, gJOGO.Equipa2, _
                                                    gJOGO.Dia + " ", gJOGO.Hora, lATUAL, _
                                                    CStr(gJOGO.Bandeira1), _
                                                    CStr(gJOGO.Bandeira2), gJOGO.Marcadores1, gJOGO.Marcadores2})
                    .DataRows.Add(lROW)

                    '-- setar o template ultimo
                    lTEMPLATEult = gJOGO.Template
                End If
            Next

            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()
        End With

        setWAITmode(False)
    End Sub
#End Region

#Region "Events"

    Private Sub frmStadiums_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        setWAITmode(False)
    End Sub
    ''' <summary>
    ''' Also wired to the lists and the picker panel so the arrow keys act whichever control has
    ''' focus.
    ''' </summary>
    Private Sub frmStadiums_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, alsEstadios.KeyDown, alsStats.KeyDown, pnlEstadios.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Left
                '-> mostrar a seta como premida
                lSETAS = 1
                pnlSetas.Invalidate()
            ' Pressing only shows the arrow as pressed; the move happens on KeyUp.
            Case Windows.Forms.Keys.Right
                '-> mostrar a seta como premida
                lSETAS = 2
                pnlSetas.Invalidate()
        End Select

    End Sub
    Private Sub frmStadiums_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp, alsEstadios.KeyUp, alsStats.KeyUp, pnlEstadios.KeyUp
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Left
                lSETAS = 0
                estadiosMove(False)
                pnlSetas.Invalidate()
            Case Windows.Forms.Keys.Right
                lSETAS = 0
                estadiosMove(True)
                pnlSetas.Invalidate()
            ' Up and Down move in the picker when it is visible, otherwise in the stats list.
            Case Windows.Forms.Keys.Up
                If alsEstadios.Visible Then
                    mAdvancedList.alsMovePrev(alsEstadios)
                Else
                    mAdvancedList.alsMovePrev(alsStats)
                End If

            Case Windows.Forms.Keys.Down
                If alsEstadios.Visible Then
                    mAdvancedList.alsMoveNext(alsEstadios)
                Else
                    mAdvancedList.alsMoveNext(alsStats)
                End If
            ' In the picker this opens the selected stadium, using the mouse handler with no
            ' arguments.
            Case Windows.Forms.Keys.Enter, Windows.Forms.Keys.Space
                If pnlEstadios.Visible Then
                    '-> Abrir o estadio
                    alsEstadios_MouseUp(Nothing, Nothing)
                Else
                    changeStateEstadios()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Lays out the controls: a 38-pixel title strip, the arrow panel at its right, and the picker
    ''' and stats lists filling the rest.
    ''' </summary>
    Private Sub frmStadiums_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '-> Obter o tamanho da janelas
        Dim lWIDTHw As Integer = Me.ClientRectangle.Width
        Dim lHEIGHTw As Integer = Me.ClientRectangle.Height


        '-> Ajustar todas as superficies a janela
        pnlTabs.Bounds = New Rectangle(0, 0, lWIDTHw, 38)
        pnlSetas.Bounds = New Rectangle(lWIDTHw - 39, 6, 33, 27)

        pnlEstadios.Bounds = New Rectangle(0, 38, lWIDTHw, lHEIGHTw - 38)
        ' The picker list starts at x 122, leaving room for the image pnlEstadios paints on its
        ' left.
        alsEstadios.Bounds = New Rectangle(122, 0, lWIDTHw - 122, lHEIGHTw - 38)

        alsStats.Bounds = New Rectangle(0, 38, lWIDTHw, lHEIGHTw - 38)
    End Sub

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        e.Graphics.DrawString(lLABELtop, gFONTmenu, gBRUSHwhite, 5, 3)
        e.Graphics.DrawString(lLABELsub, gFONTsmall, gBRUSHwhite, 5, 20)
    End Sub
    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        openEstadios()
    End Sub

    ''' <summary>
    ''' The left half of the 33-pixel-wide arrow panel is the back arrow and x 17 onward is the
    ''' forward arrow.
    ''' </summary>
    Private Sub pnlSetas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSetas.MouseDown
        lSETAS = CInt(IIf(e.X >= 17, 2, 1))
        pnlSetas.Invalidate()
    End Sub
    Private Sub pnlSetas_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlSetas.MouseUp
        ' The direction comes from the state MouseDown set, not from where the mouse is released.
        Dim lNEXT As Boolean = (lSETAS = 2)

        lSETAS = 0
        pnlSetas.Invalidate()

        estadiosMove(lNEXT)
    End Sub
    Private Sub pnlSetas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSetas.Paint
        ' Takes a 33 by 27 frame from gIMAGEM at x 157 plus 34 times lSETAS: 157 none, 191 left,
        ' 225 right.
        e.Graphics.DrawImage(gIMAGEM, New Rectangle(0, 0, 33, 27), _
                                        New Rectangle(157 + (lSETAS * 34), 0, 33, 27), GraphicsUnit.Pixel)
    End Sub
    ''' <summary>
    ''' Moves to the stadium before or after the current picker row, and does nothing at either end.
    ''' </summary>
    Private Sub estadiosMove(ByVal pNEXT As Boolean)

        ' The selected row's position; blank cities leave no row, so it can differ from the id.
        Dim lID As Integer = alsEstadios.ActiveRowIndex

        If pNEXT Then
            If lID >= alsEstadios.DataRows.Count - 1 Then Exit Sub
            lID += 1
        Else
            If lID <= 0 Then Exit Sub
            lID -= 1
        End If

        lSETASdown = True
        ' Repaints only the top-right 25 by 20 pixels of the title strip.
        pnlTabs.Invalidate(New Rectangle(pnlTabs.ClientRectangle.Width - 25, 0, 25, 20))

        '-> Processar os mensagens
        waitEvents()

        '-> colocar o mostrador de cotas aceso (durante o carregamento)
        setWAITmode(True)

        '-> ir ao estadio escolhido
        Dim lESTADIOidNEW As Integer = CInt(alsEstadios.DataRows(lID).Item(0) - 1)
        loadEstadio(lESTADIOidNEW)

        setWAITmode(False)
    End Sub

    Private Sub pnlEstadios_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlEstadios.Paint
        e.Graphics.DrawImage(gIMAGEMestd2, New Rectangle(0, 0, 120, 147), _
                                    0, 0, 120, 147, GraphicsUnit.Pixel, gIMAGEMattr)

        If pnlEstadios.ClientRectangle.Height > 147 Then
            ' When the panel is taller than the 147-pixel picture, the space below it is filled
            ' with the light blue brush.
            e.Graphics.FillRectangle(lBRUSHazul, 0, 147, 120, pnlEstadios.ClientRectangle.Height - 146)
        End If
    End Sub

    ''' <summary>
    ''' Draws the current stadium's photo from a strip where each stadium takes 121 pixels across,
    ''' so stadium 3 starts at x 363.
    ''' </summary>
    Private Sub pnlFoto_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlFoto.Paint
        If gIMAGEMestd1 Is Nothing Then Exit Sub

        Dim lHEIGHThidden As Integer
        Dim lHEIGHTimage As Integer = 180
        ' A panel shorter than 180 hides the top of the photo; e.g. height 100 draws source rows
        ' 80 to 179, so the photo seems to scroll up with the list.
        lHEIGHThidden = lHEIGHTimage - pnlFoto.Height
        e.Graphics.DrawImage(gIMAGEMestd1, New Rectangle(0, 0, 120, lHEIGHTimage - lHEIGHThidden), _
                                    lESTADIO.ID * 121, lHEIGHThidden, 120, lHEIGHTimage - lHEIGHThidden, _
                                    GraphicsUnit.Pixel, gIMAGEMattr)
    End Sub
    ''' <summary>
    ''' Loads the stadium picked in the picker and hides the picker; the key handler and the menu
    ''' call it with Nothing arguments.
    ''' </summary>
    Private Sub alsEstadios_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles alsEstadios.MouseUp
        With alsEstadios
            If .SelectedRow Is Nothing Then Exit Sub

            '-> colocar o mostrador de cotas aceso (durante o carregamento)
            setWAITmode(True)

            ' Column 0 is one-based, so it subtracts 1 to get the stadium id.
            loadEstadio(CInt(.SelectedRow(0) - 1))
            closeEstadios()

        End With
        pnlTabs.Invalidate()

        setWAITmode(False)
    End Sub

    ''' <summary>
    ''' Keeps the photo lined up with the scrolled stats list by shrinking or hiding pnlFoto.
    ''' </summary>
    Private Sub alsStats_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles alsStats.Scroll
        Dim lARRAY As Integer = 8
        Dim lX As Integer = 0
        Dim lY As Integer = 0
        Dim lWIDTH As Integer = 0
        Dim lHEIGHTimage As Integer = 0
        Dim ip As Integer
        Dim lLOCATION As Integer

        '-> calcular os x, y, width, e height 
        lARRAY = 8
        lX = 0
        lY = alsStats.Top
        lWIDTH = 122
        lHEIGHTimage = 180

        With alsStats
            ' Once the top row is row 8 or later the photo has scrolled away, so it is hidden
            ' without summing heights.
            If .TopRowIndex >= lARRAY Then
                pnlFoto.Visible = False
                Exit Sub
            End If

            '-> calcular a top location
            For ip = 0 To .TopRowIndex - 1
                lLOCATION += .DataRows(ip).Height
            Next
            ' lLOCATION is the number of pixels scrolled: the heights of rows above the top row
            ' minus TopRowOffset; e.g. two 20-pixel rows and offset 5 give 35.
            lLOCATION -= .TopRowOffset

            ' Scrolled 180 pixels or more means the photo is fully out of view.
            If lLOCATION >= lHEIGHTimage Then
                If pnlFoto.Visible Then pnlFoto.Visible = False
                Exit Sub
            End If

            '-> Colocar a imagem
            If Me.ClientRectangle.Height < lHEIGHTimage - lLOCATION Then
                pnlFoto.Bounds = New Rectangle(lX, lY, lWIDTH, Me.ClientRectangle.Height - lY)
            Else
                ' The visible part of the photo is what is left of 180 after the scroll, e.g. 180
                ' minus 35 gives 145.
                pnlFoto.Bounds = New Rectangle(lX, lY, lWIDTH, lHEIGHTimage - lLOCATION)
            End If

            If Not pnlFoto.Visible Then pnlFoto.Visible = True
            pnlFoto.Invalidate()

        End With

    End Sub

    '------- sait menu -------------------------------------------
    Private Sub mnuBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        If pnlEstadios.Visible Then
            '-> Abrir o estadio
            alsEstadios_MouseUp(Nothing, Nothing)
        Else
            openEstadios()
        End If

    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub mnuBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        Me.Close()
    End Sub
#End Region

End Class

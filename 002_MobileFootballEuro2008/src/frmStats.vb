Option Explicit On 
Option Strict On

Imports Resco.Controls
''' <summary>
''' This is the statistics screen. Tab 0 shows alsStats, tab 2 shows alsRank, and tab 1 shows
''' neither list.
''' </summary>
Public Class frmStats

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    'Varaveis para os TABS
    Private lTABS() As String = New String(3) {}
    Private lTABx() As Integer = New Integer(3) {}
    ''' <summary>
    ''' This is the current tab, and also the tab pressed between MouseDown and MouseUp.
    ''' </summary>
    Private lTABid As Integer
    'Variaveis geral
    Private lLISTA As AdvancedList
    Private lLABELS() As String
    Private lLBLstats() As String
    ''' <summary>
    ''' This is the index of the first selected template in alsStats. Row templates add their own
    ''' index to it.
    ''' </summary>
    Private lTEMPLATEsel As Integer
    '=================================================================================================================================
    '   CARGA DA PAGINA
    '=================================================================================================================================
    Public Sub init()
        '------------------------------------------------------------------------------------------------------------
        '   Tradução
        '------------------------------------------------------------------------------------------------------------
        Call loadTrans()
        '------------------------------------------------------------------------------------------------------------
        '   Configuracao da estatistica
        '------------------------------------------------------------------------------------------------------------
        With alsStats
            ' Cell 0 of "Equipas" and "Equipas2" shows flags. The designer leaves ImageList as
            ' Nothing, so it is set here.
            CType(.Templates(1).CellTemplates(0), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
            CType(.Templates(2).CellTemplates(0), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
        End With
        '   Defenicao do template
        lTEMPLATEsel = mAdvancedList.alsCreateSelTemplates(alsStats)
        '------------------------------------------------------------------------------------------------------------
        '   Definicao do ranking
        '------------------------------------------------------------------------------------------------------------
        With alsRank
            '------------------------------------------------------------------------------------------------------------
            ' Preparar template do ranking de equipa
            '------------------------------------------------------------------------------------------------------------
            Dim lTPL As RowTemplate = .Templates(0).Clone
            ' The clone was taken before these format strings were set, so the data template does
            ' not inherit the header captions. The header row carries only an empty value, and the
            ' captions come from here.
            CType(.Templates(0).CellTemplates(0), Resco.Controls.TextCell).FormatString = "Pos"
            CType(.Templates(0).CellTemplates(3), Resco.Controls.TextCell).FormatString = "Pts"
            CType(.Templates(0).CellTemplates(4), Resco.Controls.TextCell).FormatString = "Part"
            CType(.Templates(0).CellTemplates(5), Resco.Controls.TextCell).FormatString = "1"
            CType(.Templates(0).CellTemplates(6), Resco.Controls.TextCell).FormatString = "2"
            CType(.Templates(0).CellTemplates(7), Resco.Controls.TextCell).FormatString = "3"
            CType(lTPL.CellTemplates(1), Resco.Controls.ImageCell).ImageList = gfMENU.ilsBand
            lTPL.Name = "Linha"
            lTPL.ForeColor = Color.Black
            lTPL.BackColor = Color.White
            ' This becomes template index 1, which matches TemplateIndex and
            ' DbConnector.TemplateIndex in the designer and Row(1, ...) in loadRanking.
            .Templates.Add(lTPL)
        End With
        ' This runs after the Add so the selected templates also cover the "Linha" template. Its
        ' return value is not kept, which is why loadRanking uses a fixed selected index.
        mAdvancedList.alsCreateSelTemplates(alsRank)
        '------------------------------------------------------------------------------------------------------------
        ' Definir visualizacao do separador entre jogos e simulador depois de fazer tudo
        '------------------------------------------------------------------------------------------------------------
        pnlTabs_Select(0)
    End Sub

    '=================================================================================================================================
    '   LOAD TRANSLATIONS (Carrega tradução do ecrã)
    '=================================================================================================================================
    Public Sub loadTrans()
        'Traducao
        Translate.Translate("frmStats")
        Me.Text = Translate.appName
        '--------------------------------------------
        'Array com os labels
        lLABELS = Translate.labels
        '### TABS
        lTABS(0) = Translate.labels(2)
        lTABS(1) = Translate.labels(3)
        lTABS(2) = Translate.labels(4)
        '### MENUS
        mnuBtn1.Text = Translate.labels(5)
        mnuBtn2.Text = Translate.labels(6)
        'Traducao
        Translate.Translate("frmStatsLbls")
        lLBLstats = Translate.labels
    End Sub
    '
    'Carrega estatistica do campeonato 2008
    '
    Private Sub loadStats2008()
        '--------------------------------------------------------------------
        ' Ler estatistica da BD
        '--------------------------------------------------------------------
        gLIGA.loadStats()
        '--------------------------------------------------------------------------------
        ' Preencher informacao
        '--------------------------------------------------------------------------------
        With alsStats
            'Preencher lista com dados de jogos se ainda estiver vazia
            If .DataRows.Count > 0 Then Exit Sub
            'Definir template da lista
            .SuspendRedraw()
            ' Paired with EndInit and ResumeRedraw at the end. The early exit above must stay
            ' before SuspendRedraw, or the list would be left suspended.
            .BeginInit()
            .TemplateIndex = 0
            '----------------------------------------------------------------
            ' Limpar dados da lista
            '----------------------------------------------------------------
            .DataRows.Clear()
            '----------------------------------------------------------------
            ' Preencher estatisticas
            '----------------------------------------------------------------
            Dim lIdx2 As Integer = 1
            ' Categories 0 to 3 take their headers from labels 8 to 11. Category 4 is filled
            ' separately below as the grid.
            For lIdx1 As Integer = 0 To 3
                Dim lVALOR As String
                Dim lTEMPid As Integer
                '   Adicionar cabeçalho das estatisticas
                .DataRows.Add(New Row(0, lTEMPLATEsel, New String() {lLABELS(8 + lIdx1)}))
                ' Element 0 of the split is skipped by the loop below.
                Dim lENTRADAS() As String = gLIGA.Stats2008(lIdx1).Split(";"c)
                '   Preencher Golos marcados e sofridos
                lIdx2 = 1
                For lIdx3 As Integer = 1 To lENTRADAS.Length - 1
                    If lENTRADAS(lIdx3) <> "" Then
                        ' Appending two empty fields guarantees at least three parts after the
                        ' split, so lLINHA(1) and lLINHA(2) exist even for a bare team number: "5"
                        ' becomes {"5", "", ""}.
                        lENTRADAS(lIdx3) &= ",,"
                        Dim lLINHA() As String = lENTRADAS(lIdx3).Split(","c)
                        ' Team numbers are 1-based and flag images 0-based, so "5" gives flag
                        ' index 4. mnuBtn1_Click reads this back from column 0 and adds 1 to get
                        ' team 5 again.
                        lTEMPid = CInt(Val(lLINHA(0)) - 1)
                        ' Only category 0 shows the text sent in field 1. The other categories
                        ' show the translated name of the team number.
                        If lIdx1 = 0 Then
                            lVALOR = lLINHA(1)
                        Else
                            lVALOR = Translate.Equipas(CInt(Val(lLINHA(0))))
                        End If
                        ' The first entry of a category uses template 1 (bold "Equipas"), later
                        ' ones template 2 (regular "Equipas2"). Its selected template sits at the
                        ' same offset from lTEMPLATEsel.
                        .DataRows.Add(New Row(lIdx2, lTEMPLATEsel + lIdx2, New String() {CStr(lTEMPid), lVALOR, lLINHA(2)}))
                        lIdx2 = 2
                    End If
                Next
                '   Linha Mais ou sofridos
                If lIdx2 = 1 Then .DataRows.Add(New Row(2, lTEMPLATEsel + 2, New String() {"", lLABELS(7)}))
            Next
            '   Grélia
            Dim lLISTAG() As String = gLIGA.Stats2008(4).Split(";"c)
            For lIdx3 As Integer = 1 To lLISTAG.Length - 1
                If lLISTAG(lIdx3) <> "" Then
                    ' lIdx3 starts at 1, so grid headers use labels 13 onward.
                    .DataRows.Add(New Row(0, lTEMPLATEsel, New String() {lLABELS(12 + lIdx3)}))
                    ' Entries longer than two characters are already comma lists of row values.
                    ' Shorter ones are a single number used as the flag index, whose name is taken
                    ' one higher: "3" shows flag 3 with Translate.Equipas(4).
                    If lLISTAG(lIdx3).Length > 2 Then
                        .DataRows.Add(New Row(2, lTEMPLATEsel + 2, lLISTAG(lIdx3).Split(","c)))
                    Else
                        .DataRows.Add(New Row(2, lTEMPLATEsel + 2, New String() {lLISTAG(lIdx3), Translate.Equipas(CInt(Val(lLISTAG(lIdx3)) + 1))}))
                    End If

                    lIdx2 = 2
                End If
            Next
            '   Linha Mais ou sofridos
            If lIdx2 = 1 Then .DataRows.Add(New Row(2, lTEMPLATEsel + 2, New String() {"", lLABELS(7)}))
            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()
        End With
    End Sub
    Private Sub loadStats()
    End Sub

    Private Sub loadRanking()
        '------------------------------------------------------------------------------------------------------------
        '   Ler classificação trunfada na BD
        '------------------------------------------------------------------------------------------------------------
        gLIGA.loadRanking()
        '------------------------------------------------------------------------------------------------------------
        '   Preencher informacao
        '------------------------------------------------------------------------------------------------------------
        With alsRank
            '   Validar se ja foi carregado
            If .DataRows.Count > 0 Then Exit Sub
            .SuspendRedraw()
            .BeginInit()
            .DataRows.Clear()
            Dim lLINHA() As String
            Dim lNrTEAM As Integer = 0
            '   Preencher lista
            For lIdx As Integer = 0 To gLIGA.Ranking.Length - 1
                ' Each ranking entry is ";"-separated: team number first, then position, followed
                ' by the values for the points, participation and 1st/2nd/3rd columns.
                lLINHA = gLIGA.Ranking(lIdx).Split(";"c)
                lNrTEAM = CInt(Val(lLINHA(0)))
                ' Column 1 holds the flag index (team number minus 1), and mnuBtn1_Click reads it
                ' for tab 2. Changing the number of templates in init shifts the indices 1 and 3.
                .DataRows.Add(New Row(1, 3, New String() {lLINHA(1), CStr(lNrTEAM - 1), Translate.Equipas(lNrTEAM), lLINHA(2), lLINHA(3), lLINHA(4), lLINHA(5), lLINHA(6)}))
            Next
            .EnsureVisible(0)
            .EndInit()
            .ResumeRedraw()
        End With
    End Sub
    '=================================================================================================================================
    '   GERACAO DE ESTRUTURAS AUXILIARES
    '=================================================================================================================================
    Private Function getFlagID(ByVal pSIGLA As String) As Integer
        '-----------------------------------------------------------------------------------------------------
        ' Equipas com nomes provisórios
        '-----------------------------------------------------------------------------------------------------
        If pSIGLA.StartsWith("#P") Then
            Select Case pSIGLA
                Case "#P04"
                    Return 4
                Case "#P07"
                    Return 18
                Case "#P13"
                    Return 16
                Case "#P14"
                    Return 1
                Case "#P15"
                    Return 17
                Case "#P08"
                    Return 19
            End Select
            '-----------------------------------------------------------------------------------------------------
        Else
            'Equipas normais
            Return CInt(Val(pSIGLA) - 1)
        End If
    End Function
    Private Function getTeamName(ByVal pSIGLA As String) As String
        If pSIGLA.StartsWith("#P") Then Return lLBLstats(CInt(Val(pSIGLA.Substring(2))))
        Return Translate.Equipas(CInt(Val(pSIGLA)))
    End Function
    '
    'Substituir o nome de uma equipa na transmissão de resultados
    '
    Private Function replaceTeamName(ByVal pTEXTO As String) As String
        If pTEXTO.IndexOf("#P") < 0 Then Return pTEXTO

        Dim lPOSic As Integer
        Dim lNumber As Integer
        Dim lTEMP As String = pTEXTO
        While lTEMP.IndexOf("#P") >= 0
            lPOSic = lTEMP.IndexOf("#P")
            lNumber = CInt(Val(lTEMP.Substring(lPOSic + 2, 2)))
            lTEMP = lTEMP.Replace(lTEMP.Substring(lPOSic, 4), lLBLstats(lNumber))
        End While
        Return lTEMP
    End Function
    '   
    '   ACTIVAR FORMULARIO
    '
    Private Sub frmStats_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        setWAITmode(False)

    End Sub
    '
    ' Capturar click de direcção e butoes do menu
    ' 
    Private Sub frmStats_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown, alsStats.KeyDown, alsRank.KeyDown, pnlTabs.KeyDown
        ' Up and Down move in lLISTA, the list of the last tab that set it.
        Select Case e.KeyCode
            Case Keys.Up
                alsMovePrev(lLISTA)
            Case Keys.Down
                alsMoveNext(lLISTA)
            ' Keys 1 to 3, on the number row, the keypad or the matching gALFAkeys entry, select
            ' tabs 0 to 2.
            Case Keys.NumPad1, Keys.D1, gALFAkeys(1)
                pnlTabs_Select(0)
            Case Keys.NumPad2, Keys.D2, gALFAkeys(2)
                pnlTabs_Select(1)
            Case Keys.NumPad3, Keys.D3, gALFAkeys(3)
                pnlTabs_Select(2)
        End Select
    End Sub
    '
    ' Ajuste dos paineis ao redimensionamento
    '
    Private Sub frmStats_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Resize
        'Os dois paineis em cima
        Dim lWIDTH As Integer = Me.ClientRectangle.Width
        pnlTabs.Width = lWIDTH
        alsStats.Bounds = New Rectangle(0, pnlTabs.Height, lWIDTH, Me.ClientRectangle.Height - pnlTabs.Height)
        ' Both lists share one area, and only one is visible at a time.
        alsRank.Bounds = alsStats.Bounds
    End Sub


    '
    ' Eventos para o painel dos separadores ********************************************************************************
    '
    Private Sub pnlTabs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseDown
        '--------------------------------------------------------------------
        ' VERIFICAR QUE SEPARADOR FOI PRESSIONADO (DESCE)
        '--------------------------------------------------------------------
        'Capturar selecção de Tab
        Dim lTABidx As Integer = tabsMouseDown(e.X, lTABS, lTABx)
        ' A negative index means the press missed every tab, so the current tab is kept.
        If lTABidx < 0 Then Exit Sub
        lTABid = lTABidx
        ' This repaints at once so the pressed tab shows before the mouse is released.
        pnlTabs.Invalidate()
    End Sub

    Private Sub pnlTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlTabs.MouseUp
        ' This selects the tab recorded on MouseDown. A press outside the tabs reselects the
        ' current one.
        pnlTabs_Select(lTABid)
    End Sub

    Private Sub pnlTabs_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTabs.Paint
        ' The screen title is drawn at the left before the tabs.
        e.Graphics.DrawString(lLABELS(1), gFONTmenu, gBRUSHwhite, 5, 3)
        tabsPaint(e.Graphics, lTABid, lTABS, lTABx)
    End Sub

    Private Sub pnlTabs_Select(ByVal pINDEX As Integer)
        '--------------------------------------------------------------------
        ' MUDAR O TAB HSTATS
        '--------------------------------------------------------------------
        lTABid = pINDEX
        'Preparar a listar no período activo e fazer refresh depois do preparar tabs
        Select Case pINDEX
            Case 0
                'Carregar confronto directo e atribuir lista
                lLISTA = alsStats
                Call loadStats2008()
                ' This refreshes mnuBtn1 for whatever row is already selected, since no RowSelect
                ' fires on a tab switch.
                alsStats_RowSelect(Nothing, Nothing)
            Case 1
                'Carregar estatistica dos ditos
                Call loadStats()
                ' Tab 1 shows no list, so there is no team to open.
                mnuBtn1.Enabled = False
            Case 2
                'Carregar classificacao
                lLISTA = alsRank
                Call loadRanking()
                ' Every ranking row is a team row, so the button is always usable on this tab.
                mnuBtn1.Enabled = True
        End Select
        'Mostrar distribuição de lances
        alsStats.Visible = (pINDEX = 0)
        ' Tab 1 leaves both lists hidden.
        alsRank.Visible = (pINDEX = 2)
        pnlTabs.Invalidate()
        ' Focus is set only after Visible is changed, because a hidden control cannot take focus.
        Select Case pINDEX
            Case 0
                alsStats.Focus()
            Case 2
                alsRank.Focus()
        End Select
    End Sub
    '
    ' Eventos para os botoes do painel de menus 
    '
    Private Sub mnuBtn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn1.Click
        Dim lID As Integer
        With lLISTA
            ' With no row selected, nothing is opened.
            If .SelectedRow Is Nothing Then Exit Sub
            'Switch dos diferentes tipo de equipa e mostrar informação da equipa correspondente
            If lTABid = 2 Then
                ' The ranking keeps the flag index in column 1, the statistics list in column 0.
                ' Adding 1 turns it back into the team number.
                lID = CInt(.SelectedRow.Item(1))
            Else
                lID = CInt(.SelectedRow.Item(0))
            End If
        End With
        'Mostrar informação da equipa
        teamShow(lID + 1)
    End Sub

    Private Sub mnuBtn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBtn2.Click
        '-----------------------------------------------------------------------------------------------------
        ' Fechar formulario
        '-----------------------------------------------------------------------------------------------------
        Me.Close()
    End Sub
    '=================================================================================================================================
    '   ALTERAÇAO DE LINHAS
    '=================================================================================================================================
    Private Sub alsStats_RowSelect(ByVal sender As Object, ByVal e As Resco.Controls.RowEventArgs) Handles alsStats.RowSelect
        With alsStats
            ' Header rows use template 0, and the "no data" row of an empty category has no team in
            ' column 0, so selecting them keeps mnuBtn1 disabled. sender and e are never read,
            ' which lets pnlTabs_Select call this with Nothing.
            If .SelectedRow Is Nothing Then
                mnuBtn1.Enabled = False
            Else
                'Definir activação do botao
                mnuBtn1.Enabled = .SelectedRow.TemplateIndex > 0 AndAlso CStr(.SelectedRow.Item(0)) <> ""
            End If
        End With
    End Sub

End Class
